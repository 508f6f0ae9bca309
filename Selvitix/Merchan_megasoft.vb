' Sends payment operations to a local service over HTTP and turns its JSON replies into
' pipe-joined text. Most transaction methods check the amount and identity number, build a JSON
' fragment whose "accion" key names the operation, and post it through SendCommVpos or
' SendCommVpos_W. They then parse the reply with AdministraResultado or its order and card
' variants, which fill the shared LocalAnswer field. The result is "200|" plus the reply fields on
' approval, "199|" plus the same fields otherwise, and "197" or "196" when local checks reject the
' input before anything is sent. The service port comes from a one-line configuration file under
' RutaLocal, is kept in MypuertoVpos and is mirrored into the shared Ndatamerchant builder.
' PreparaErrorXY turns transport failures into a reply of the service's own shape, so parsing and
' ChecK_Status_Run handle them the same way.
Imports System.IO
Imports System.Net
Imports System.Web.Script.Serialization
Public Class Merchan_megasoft
    ''' <summary>
    ''' Port of the local service, taken as text into the request URL by SendCommVpos, so it must
    ''' hold digits only. It starts at "8085" and is replaced by PreparaVariablesDatos,
    ''' AsignarVariables or AbrirConfInicial when they find a port.
    ''' </summary>
    Friend MypuertoVpos As String = "8085"
    ''' <summary>
    ''' Pipe-joined fields of the last parsed reply, written by the AdministraResultado functions
    ''' and read right after by each public method to build its return string. Every parse clears it
    ''' first, so an empty reply leaves it empty, and each call overwrites it.
    ''' </summary>
    Private LocalAnswer As String = ""
    ''' <summary>
    ''' Second pipe field of the configuration line; only AbrirConfInicial fills it.
    ''' </summary>
    Private PhoneNumberVinculed As String = ""
    ''' <summary>
    ''' Digit appended to the configuration file name, so AbreConfInicial, AbrirConfInicial and
    ''' CierraConfVpos all open RutaLocal + "clmalm11" + "2" + ".dat".
    ''' </summary>
    Private Const NrumeroPasarellaInterna As Byte = 2 ' Selecciona la pasarela Interna asociada

    ''' <summary>
    ''' Holds the last line of the configuration file with its first character removed, e.g. a line
    ''' "x8086|555" gives "8086|555"; PreparaVariablesDatos and ReAsignarVariablePrincipal both read
    ''' it.
    ''' </summary>
    Private PrincipalDataConf As String = "" 'Incluy el puerto del VPOS y el Telefono vinculado

    ''' <summary>
    ''' Loads the configuration and rebuilds Ndatamerchant from it, returning False when the file is
    ''' missing or unreadable. Ndatamerchant is cleared first, so a failed load leaves it empty
    ''' rather than holding an older value, and AsignarVariables then finds nothing to copy from it.
    ''' </summary>
    Friend Function IniciarConf() As Boolean
        Ndatamerchant.Length = 0
        If AbreConfInicial() Then
            ' Must follow AbreConfInicial, because it copies PrincipalDataConf, which that call
            ' has just refreshed.
            ReAsignarVariablePrincipal()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the configuration file into PrincipalDataConf and takes the port from it. A missing
    ''' file returns False with no state changed; a read error closes file number 1 and returns
    ''' False.
    ''' </summary>
    Friend Function AbreConfInicial() As Boolean
        ' Nothing is inserted between RutaLocal and the file name, so RutaLocal must already end
        ' with a path separator.
        Dim Ncarupa As String = RutaLocal.ToString + "clmalm11" & NrumeroPasarellaInterna & ".dat"
        If My.Computer.FileSystem.FileExists(Ncarupa) = False Then
            Return False
        End If
        Try
            ' Uses the fixed file number 1, which CierraConfVpos and AbrirConfInicial also use; if
            ' that number is already open, FileOpen raises and the Catch returns False.
            FileOpen(1, Ncarupa, OpenMode.Input)
            While Not EOF(1)
                Dim LineFromFile As String = LineInput(1)
                ' Each pass overwrites PrincipalDataConf, so only the last line counts. Mid from
                ' position 2 drops the first character, which CierraConfVpos writes as "x". An
                ' empty file leaves the previous value in place.
                PrincipalDataConf = Mid(LineFromFile, 2)
            End While
            FileClose(1)
            ' Runs only after a successful read, so the port is derived from the line just read.
            PreparaVariablesDatos()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Replaces the whole configuration file with a single line, "x" followed by nptovpos; the
    ''' leading character is what the readers strip with Mid. To be picked up as the port on the
    ''' next read, nptovpos must contain a "|" after the port, e.g. "8086|555".
    ''' </summary>
    Friend Function CierraConfVpos(ByVal nptovpos As String) As Boolean
        Dim Ncarupa As String = RutaLocal.ToString + "clmalm11" & NrumeroPasarellaInterna & ".dat"

        Try
            ' OpenMode.Output creates or truncates the file, so any earlier lines are lost.
            FileOpen(1, Ncarupa, OpenMode.Output)
            PrintLine(1, "x" + nptovpos)
            FileClose(1)
            Return True
        Catch ex As Exception
            ' Closing here releases file number 1 when the open succeeded but PrintLine failed.
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the shared Ndatamerchant builder from PrincipalDataConf, clearing it first so that
    ''' repeated calls do not append a second copy.
    ''' </summary>
    Sub ReAsignarVariablePrincipal()

        Ndatamerchant.Length = 0
        ' Example: conf "8086|..." produces "Ejemplo Soft - Selvitix |8086|...", where
        ' AsignarVariables finds the port at index 1.
        Ndatamerchant.Append("Ejemplo Soft - Selvitix " + "|" + PrincipalDataConf)

    End Sub

    ''' <summary>
    ''' Makes sure a port is known before a request. It first tries the text already in
    ''' Ndatamerchant and reads the configuration file only if the port is still empty afterwards,
    ''' so a successful AsignarVariables avoids the file read.
    ''' </summary>
    Sub ValidarDatosInfParam()
        'verifica si tiene asignada la variable merchanconf
        If Me.MypuertoVpos = "" And Ndatamerchant.ToString <> "" Then
            AsignarVariables()
        End If
        'Lee el archivp
        If Me.MypuertoVpos = "" Then
            AbreConfInicial()
        End If
    End Sub

    ''' <summary>
    ''' Takes the port from the second pipe field of Ndatamerchant, because the first field is the
    ''' label added by ReAsignarVariablePrincipal. With no "|", UBound is 0 and the port is left
    ''' unchanged.
    ''' </summary>
    Private Sub AsignarVariables()
        Dim NdataMerch() As String
        NdataMerch = Split(Ndatamerchant.ToString, "|")
        If UBound(NdataMerch) > 0 Then
            Me.MypuertoVpos = NdataMerch(1)
        End If
    End Sub

    ''' <summary>
    ''' Takes the port from the first pipe field of PrincipalDataConf, and acts only when at least
    ''' one "|" is present. Example: "8086|555" splits to {"8086","555"}, UBound is 1 and the port
    ''' becomes "8086"; "8086" alone gives UBound 0 and keeps the old port.
    ''' </summary>
    Private Sub PreparaVariablesDatos()
        Dim NdataMerch() As String
        NdataMerch = Split(PrincipalDataConf, "|")
        If UBound(NdataMerch) > 0 Then
            Me.MypuertoVpos = NdataMerch(0)
        End If
    End Sub


#Region "Merchant Comercios"

    ''' <summary>
    ''' Card purchase: sends accion "tarjeta" with the amount in minor units and the cleaned
    ''' identity number to the metodo route, and returns the 200/199 string built from LocalAnswer.
    ''' </summary>
    Friend Function Compra_Tarjetas(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String) As String 'Listo
        ' Zero or negative amounts are rejected before any request, with a message box and code
        ' 197, which callers can tell apart from 199 (refused by the service) and 200.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            ' The 197 text keeps the same split layout as the other results: index 0 is the code
            ' and index 1 the message.
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        ' Dashes and dots are stripped from the identity number, and a result that is still not
        ' numeric is sent as an empty cedula rather than rejected. Example: "1.234-5" becomes
        ' "12345"; "V-1.234" becomes "V1234", fails IsNumeric and is sent as "".
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS------------------
        'cedula mo u montoServicio general
        _RequestParam = """accion"":""tarjeta"",""montoTransaccion"":""" + TCMONTO + """,""cedula"":""" + TcCedula + """"

        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        ' AdministraResultado fills LocalAnswer on both outcomes, so the 199 string still carries
        ' the service's message and fields; only an empty reply leaves it as just "199|".
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function

    ''' <summary>
    ''' Variant of the card purchase that uses accion "COMPRA" with a "monto" key, a fixed document
    ''' type "V" and fixed voucher and identity flags. It is sent through SendCommVpos_W rather than
    ''' to the localhost port.
    ''' </summary>
    Friend Function Compra_TarjetasW(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS WIFI------------------
        'cedula mo u montoServicio general
        Dim TDOcumento As String = "V"

        ' Values are spliced into the JSON text without escaping, so none of them may contain a
        ' double quote or backslash; the send function adds the outer braces.
        _RequestParam = """accion"":""COMPRA"",""monto"":""" + TCMONTO + """,""tipoDocumento"":""" + TDOcumento + """,""cedula"":""" + TcCedula + """,""blockCedula"":""true"",""showVoucher"":""true"",""getCorreo"":""false"""

        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos_W(_RequestParam)
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function


    ''' <summary>
    ''' Card purchase with keyed card entry (accion "tecladoAbierto"). MontoDonativo is inserted
    ''' exactly as given, without the minor-unit conversion applied to the amount.
    ''' </summary>
    Friend Function Compra_TDC_TecladoAbierto(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal MontoDonativo As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS------------------
        'cedula mo u montoServicio general
        _RequestParam = """accion"":""tecladoAbierto"",""montoTransaccion"":""" + TCMONTO + """,""cedula"":""" + TcCedula + """,""montoDonativo"":""" + MontoDonativo + """"
        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function

    ''' <summary>
    ''' Voids an earlier transaction by its sequence number. Only an empty value is rejected, with
    ''' code 196; any other text is sent after its dots are removed, e.g. "1.234" is sent as "1234".
    ''' </summary>
    Friend Function Anulacion_Compra(ByVal Nsecuencia As String) As String
        If Nsecuencia = "" Then
            MsgBox("¡Debe especificar el número de Secuencia/Referencia!", MsgBoxStyle.Exclamation, "Falta el Número de referencia")
            Return "196|Referencia Incorrecta"
        End If

        '-------------DATOS LOCALES 
        '--------------------------------
        Dim referencia As String = Replace(Nsecuencia, ".", "")

        '-------------------------------
        Dim _RequestParam As String = """accion"":""anulacion"",""numSeq"":""" + referencia + """"
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function
    ''' <summary>
    ''' Pre-authorisation request (accion "preautorizacionCompletitud") carrying only the amount and
    ''' identity number, with the same checks and reply handling as Compra_Tarjetas.
    ''' </summary>
    Friend Function Preautorizar_TDC(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS------------------
        'cedula mo u montoServicio general
        _RequestParam = """accion"":""preautorizacionCompletitud"",""montoTransaccion"":""" + TCMONTO + """,""cedula"":""" + TcCedula + """"

        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function

    ''' <summary>
    ''' Sends accion "tarjeta" like Compra_Tarjetas, with montoDonativo added to the body as given.
    ''' </summary>
    Friend Function Compra_PagoMovil(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String, ByVal Ndescribe As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS------------------
        'cedula mo u montoServicio general
        _RequestParam = """accion"":""tarjeta"",""montoTransaccion"":""" + TCMONTO + """,""cedula"":""" + TcCedula + """,""montoDonativo"":""" + MontoDonativo + """"

        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function

#End Region


#Region "OPERACIONES COMERCIO"

    ''' <summary>
    ''' Price-change request for a customer. TipoMoneda selects the currency code; checks and reply
    ''' handling follow Compra_Tarjetas.
    ''' </summary>
    Friend Function Cambio_customer(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal TipoMoneda As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        ' VES is the fallback. TipoMoneda must equal Monex1.ToString exactly to send USD, or
        ' Monex2.ToString to send EUR; any other text, including an empty one, is sent as VES.
        Dim TipoMon As String = "VES"

        If TipoMoneda = Monex1.ToString Then
            TipoMon = "USD"
        ElseIf TipoMoneda = Monex2.ToString Then
            TipoMon = "EUR"
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS------------------
        'cedula mo u montoServicio general
        '--Cambio: Este método se emplea para realizar cambios de precio de taquilla en modo Bolivares o Dólares. 
        '----Los posibles valores para el tipoMoneda son: USD (para monto en dólares), EUR (para monto en Euros), y por defecto será en bolívares VES. 
        '-------Para estos cambios es necesario especificar en el monto de la transacción y la cédula de la persona a la que le realizarán el cambio.

        _RequestParam = """accion"":""cambio"",""montoTransaccion"":""" + TCMONTO + """,""cedula"":""" + TcCedula + """,""tipoMoneda"":""" + TipoMon + """"

        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function

    ''' <summary>
    ''' Purchase through other means. It also uses accion "tarjeta", but sends VoperadorCaja as
    ''' terminalVirtual, so the caller picks the virtual terminal for this request.
    ''' </summary>
    Friend Function Compra_OtrosMedios(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String) As String 'Listo
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS------------------
        'cedula mo u montoServicio general
        _RequestParam = """accion"":""tarjeta"",""montoTransaccion"":""" + TCMONTO + """,""cedula"":""" + TcCedula + """,""terminalVirtual"":""" + VoperadorCaja + """"

        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function

    ''' <summary>
    ''' Cheque confirmation (accion "cheque") with amount and identity number. The reply's cheque
    ''' bank, account and cheque number occupy positions 26 to 28 of LocalAnswer.
    ''' </summary>
    Friend Function Conformar_Cheques(ByVal Nmonto As Double, ByVal Ncedula As String) As String 'Listo
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS------------------
        'cedula mo u montoServicio general
        _RequestParam = """accion"":""cheque"",""montoTransaccion"":""" + TCMONTO + """,""cedula"":""" + TcCedula + """"

        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function


    ''' <summary>
    ''' Cash advance. Ncomision becomes montoTransaccion and NAvance becomes montoAvanceRetiro, both
    ''' converted to minor units the same way. Only NAvance is checked, so a zero commission is
    ''' still sent.
    ''' </summary>
    Friend Function Avance_Efectivo(ByVal Ncomision As Double, ByVal NAvance As Double, ByVal Ncedula As String, ByVal MontoDonativo As String) As String 'Listo
        If NAvance <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Ncomision, DecTot, 0), ",", ""), ".", "")
        ' Same conversion as the amount; e.g. NAvance 50 rendered with two decimals as "50.00" is
        ' sent as "5000".
        Dim VavanceSoles As String = Replace(Replace(My_Formati(NAvance, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        _RequestParam = """accion"":""avanceEfectivo"",""montoTransaccion"":""" + TCMONTO + """,""montoAvanceRetiro"":""" + VavanceSoles + """,""cedula"":""" + TcCedula + """,""montoDonativo"":""" + MontoDonativo + """"
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function

    ''' <summary>
    ''' Same as Avance_Efectivo except for accion "avanceRetiro"; the reply's montoAvance sits at
    ''' position 6 of LocalAnswer.
    ''' </summary>
    Friend Function Retiro_Efectivo(ByVal Ncomision As Double, ByVal NAvance As Double, ByVal Ncedula As String, ByVal MontoDonativo As String) As String 'Listo
        If NAvance <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Ncomision, DecTot, 0), ",", ""), ".", "")
        Dim VavanceSoles As String = Replace(Replace(My_Formati(NAvance, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        _RequestParam = """accion"":""avanceRetiro"",""montoTransaccion"":""" + TCMONTO + """,""montoAvanceRetiro"":""" + VavanceSoles + """,""cedula"":""" + TcCedula + """,""montoDonativo"":""" + MontoDonativo + """"
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function

    ''' <summary>
    ''' Consumption-and-adjustment request (accion "consumoAjuste") carrying only the amount and
    ''' identity number.
    ''' </summary>
    Friend Function ConsumoAjuste_TDC(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS------------------
        'cedula mo u montoServicio general
        _RequestParam = """accion"":""consumoAjuste"",""montoTransaccion"":""" + TCMONTO + """,""cedula"":""" + TcCedula + """"

        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If


    End Function

    ''' <summary>
    ''' Purchase plus service (accion "compraServicio"). The reply's montoServicios and
    ''' montoServiciosAprobado land at positions 7 and 8 of LocalAnswer.
    ''' </summary>
    Friend Function Compra_mas_Servicio(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal MontoDonativo As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS------------------
        'cedula mo u montoServicio general
        _RequestParam = """accion"":""compraServicio"",""montoTransaccion"":""" + TCMONTO + """,""cedula"":""" + TcCedula + """,""montoDonativo"":""" + MontoDonativo + """"

        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function

    ''' <summary>
    ''' Service payment or top-up (accion "servicio"), built the same way as Compra_mas_Servicio
    ''' apart from the accion value.
    ''' </summary>
    Friend Function Pago_Servicio(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal MontoDonativo As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        '---------------------------------
        Dim _RequestParam As String = ""
        '---------------------------------
        '------------------COMPRAS------------------
        'cedula mo u montoServicio general
        _RequestParam = """accion"":""servicio"",""montoTransaccion"":""" + TCMONTO + """,""cedula"":""" + TcCedula + """,""montoDonativo"":""" + MontoDonativo + """"

        '------------------------------------------
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function
    ''' <summary>
    ''' Asks for the virtual terminal id with a fixed multiEmpresa flag; the reply's terminalVirtual
    ''' value sits at position 16 of LocalAnswer.
    ''' </summary>
    Friend Function ObtenerVIDTerminal() As String
        Dim _RequestParam As String = """accion"":""getVTIdMultiempresa"",""multiEmpresa"":""multiEmpresa"""
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function
    ''' <summary>
    ''' Batch pre-close. The request holds only accion, so no amount or identity check happens.
    ''' </summary>
    Friend Function PreCierre_Caja() As String
        Dim _RequestParam As String = """accion"":""precierre"""
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function
    ''' <summary>
    ''' Batch close. The reply's archivoCierre value appears at position 34 of LocalAnswer.
    ''' </summary>
    Friend Function Cierre_Caja() As String
        Dim _RequestParam As String = """accion"":""cierre"""
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function


    ''' <summary>
    ''' Reprint request with no parameters; it returns the reply fields like every other operation.
    ''' </summary>
    Friend Function Imprime_UltimoVoucher_Aprobado() As String
        Dim _RequestParam As String = """accion"":""imprimeUltimoVoucher"""
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function
    Friend Function Imprime_UltimoVoucher_Procesado() As String
        Dim _RequestParam As String = """accion"":""imprimeUltimoVoucherP"""
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function
    Friend Function Imprime_UltimoCierre() As String
        Dim _RequestParam As String = """accion"":""ultimoCierre"""
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        If AdministraResultado(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function
    ''' <summary>
    ''' Returns only the Boolean from AdministraResultado; the reply details stay in LocalAnswer
    ''' until the next call.
    ''' </summary>
    Friend Function Configurar_Vpos_Miscelaneos() As Boolean
        Dim _RequestParam As String = """accion"":""miscelaneos"""
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        Return AdministraResultado(ResultInforma)
    End Function

    ''' <summary>
    ''' Health check. It resolves the port, posts an empty JSON object to the metodo route and
    ''' judges the reply only by its first field, so any reply other than the four local error codes
    ''' counts as available, including a service error code.
    ''' </summary>
    Friend Function ChecK_Status_Run() As Boolean
        Dim _RequestParam As String = ""
        ' Must run before SendCommVpos so that MypuertoVpos reflects the stored configuration.
        ValidarDatosInfParam()
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo")
        Return VerificarStatus(ResultInforma)
    End Function

    ''' <summary>
    ''' Ignores rifinfo and returns True in every case.
    ''' </summary>
    Friend Function ChecK_Status_legal(rifinfo As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Posts one request and returns the raw reply text. The fragment goes as a UTF-8 JSON body to
    ''' localhost on the configured port, under the path /vpos/ followed by ComplemntarRuta.
    ''' Example: port "8086" and route "metodo_cards" target port 8086 at /vpos/metodo_cards.
    ''' </summary>
    Private Function SendCommVpos(ByVal ecmd As String, Optional ComplemntarRuta As String = "metodo") As String
        Dim NRescate As String = ""
        Dim Rcmd As String = ""
        Rcmd = ecmd
        Dim PTovpos As String = Me.MypuertoVpos
        ' An empty port falls back to 8085; the assignment turns the numeric literal into the text
        ' "8085".
        If PTovpos = "" Then
            PTovpos = 8085
        End If
        ' Any exception from creating the request, writing the body or reading the response ends
        ' in the Catch and becomes the MComFail reply, so callers get text rather than a transport
        ' exception.
        Try
            ' The route is appended after /vpos/, which is how callers pick metodo, metodo_cashea
            ' or metodo_cards.
            Dim miUrl As String = "http://localhost:" + PTovpos + "/vpos/" + ComplemntarRuta
            Dim request As WebRequest = WebRequest.Create(miUrl)
            request.Method = "POST"
            request.ContentType = "application/json;charset=utf-8"

            ' Fragments are built without braces, which are added here; the empty fragment from
            ' ChecK_Status_Run is sent as {}.
            Dim miJson As String = New String("{" + Rcmd + "}")
            Dim encoding As New System.Text.UTF8Encoding()
            Dim byteArray As Byte() = encoding.GetBytes(miJson)
            ' The Using block closes the request stream after writing, which must happen before
            ' GetResponse.
            Using datastream As Stream = request.GetRequestStream()
                datastream.Write(byteArray, 0, byteArray.Length)
            End Using

            Dim response As WebResponse = request.GetResponse()
            Dim lafinal As String = ""
            ' Only an OK status supplies a body. For any other status that reaches this point,
            ' lafinal stays empty and the caller receives an empty string, which
            ' AdministraResultado treats as failure without showing a message.
            Select Case DirectCast(response, HttpWebResponse).StatusCode
                Case HttpStatusCode.OK
                    Dim dataStream As New StreamReader(response.GetResponseStream)
                    lafinal = dataStream.ReadToEnd()
                Case 102 ' Protocol error
                    PreparaErrorXY(3)
                Case 403 'Forbidden
                    PreparaErrorXY(2)
            End Select
            NRescate = lafinal
        Catch ex As Exception
            NRescate = PreparaErrorXY(1)
        End Try
        Return NRescate
    End Function
    ''' <summary>
    ''' Same send-and-read sequence as SendCommVpos, but aimed at the fixed target in miUrl instead
    ''' of a localhost port, with no route argument; failures also become the MComFail reply.
    ''' </summary>
    Private Function SendCommVpos_W(ByVal ecmd As String) As String
        Dim NRescate As String = ""
        Dim Rcmd As String = ""
        Rcmd = ecmd
        Try
            Dim miUrl As String = "ve.com.megasoft.mobilpos3.integrado"
            Dim request As WebRequest = WebRequest.Create(miUrl)
            request.Method = "POST"
            request.ContentType = "application/json;charset=utf-8"

            Dim miJson As String = New String("{" + Rcmd + "}")
            Dim encoding As New System.Text.UTF8Encoding()
            Dim byteArray As Byte() = encoding.GetBytes(miJson)
            Using datastream As Stream = request.GetRequestStream()
                datastream.Write(byteArray, 0, byteArray.Length)
            End Using

            Dim response As WebResponse = request.GetResponse()
            Dim lafinal As String = ""
            Select Case DirectCast(response, HttpWebResponse).StatusCode
                Case HttpStatusCode.OK
                    Dim dataStream As New StreamReader(response.GetResponseStream)
                    lafinal = dataStream.ReadToEnd()
                Case 102 ' Protocol error
                    PreparaErrorXY(3)
                Case 403 'Forbidden
                    PreparaErrorXY(2)
            End Select
            NRescate = lafinal
        Catch ex As Exception
            NRescate = PreparaErrorXY(1)
        End Try
        Return NRescate
    End Function

    ''' <summary>
    ''' Builds a reply shaped like the service's own JSON, so that AdministraResultado and
    ''' VerificarStatus parse local failures the same way as real answers. ulo 1 gives MComFail, 2
    ''' gives UvSVErr, 3 gives CRefusErr, and any other value keeps the MNotCont default.
    ''' </summary>
    Friend Function PreparaErrorXY(ulo As Integer) As String
        Dim NumerescanQ As String = "MNotCont"
        Dim errorcu As String = "Servicio No Contratado con Agencia"

        Select Case ulo
            Case 1
                NumerescanQ = "MComFail"
                errorcu = "Error de Comunicación con el Servicio Merchant"
            Case 2
                NumerescanQ = "UvSVErr"
                errorcu = "Violación de Seguridad del VPosWebServer"
            Case 3
                NumerescanQ = "CRefusErr"
                errorcu = "Error conexión Rechazada del Servicios"
            Case Else
                'no hay que hacer nada 
        End Select
        ' codRespuesta must stay the first key, because VerificarStatus reads the code from the
        ' text before the first comma. The remaining keys are empty, with numSeq 0 and
        ' existeCopiaVoucher false written as literals.
        Return "{""codRespuesta"":""" + NumerescanQ + """,""mensajeRespuesta"":""" + errorcu + """,""nombreVoucher"":""" + "" + """,""numSeq"":0,""numeroTarjeta"":""" + "" + """,""cedula"":""" + "" + """,""montoTransaccion"":""" + "" + """,""montoAvance"":""" + "" + """,""montoServicios"":""" + "" + """,""montoServiciosAprobado"":""" + "" + """,""tipoCuenta"":""" + "" + """,""tipoTarjeta"":"" """ + "," + _
            """fechaExpiracion"":""" + "" + """,""existeCopiaVoucher"":false,""fechaTransaccion"":""" + "" + """,""horaTransaccion"":""" + "" + """,""terminalVirtual"":""" + "" + """,""tipoTransaccion"":""" + "" + """,""numeroAutorizacion"":""" + "" + """,""codigoAfiliacion"":""" + "" + """,""tid"":""" + "" + """,""numeroReferencia"":""" + "" + """,""nombreAutorizador"":""" + "" + """,""codigoAdquiriente"":""000"",""numeroLote"":""" + "" + """,""tipoProducto"":""" + "" + """,""bancoEmisorCheque"":""" + "" + """,""numeroCuenta"":""" + "" + """,""numeroCheque"":""" + "" + """,""archivoCierre"":""" + "" + """}"
    End Function

#End Region


    ''' <summary>
    ''' Runs a price change after a health check and, on approval, optionally prints a receipt line.
    ''' It returns False with a message box when the service is unavailable or the change is not
    ''' approved.
    ''' </summary>
    Friend Function LeerCambioPagoMovil(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal TipoMOnedal As String, ByVal Detallestr As String, RecibosioNO As Boolean) As Boolean
        If ChecK_Status_Run() = False Then
            MsgBox("¡No esta disponible el Servicio Merchant en este Equipo!", MsgBoxStyle.Exclamation, "Error del Servicio VPOS")
            Return False
        End If
        'segun caso
        Dim NresultAnsCambio As String = Cambio_customer(Nmonto, Ncedula, TipoMOnedal)
        ' Datosq(0) is the status prefix and Datosq(1) onward are LocalAnswer's fields shifted by
        ' one, so a field whose text contains "|" would move every later index.
        Dim Datosq() As String = Split(NresultAnsCambio, "|")
        Dim CodAuto As String = ""
        Dim NUMERORef As String = ""
        Dim Estatusleer As String = ""
        Dim ltr1 As String = ""
        ' Approval is judged only by the 200 prefix; 197 from a rejected amount and 199 both fall
        ' through to the error message below.
        If Datosq(0) = "200" Then
            CodAuto = Replace(DevStrSecond(Datosq(25), 1), """", "")
            NUMERORef = Replace(DevStrSecond(Datosq(18), 1), """", "")
            Estatusleer = "Aprobado"
            ltr1 = Replace(DevStrSecond(Datosq(2), 1) + DevStrSecond(Datosq(2), 2), """", "") + vbTab + Replace(DevStrSecond(Datosq(3), 1), """", "") + vbTab + Replace(DevStrSecond(Datosq(1), 1), """", "")
            ' ReciboAllPos receives ltr1 between a "****" prefix and a trailing "|", and is called
            ' only when RecibosioNO is True.
            If RecibosioNO Then
                Call ReciboAllPos("****" + ltr1 + "|")
            End If

            Return True
        End If
        ' DevStrSecond keeps only the text between the first and second colon of the message
        ' field, so a message without a colon yields an empty text.
        Dim TextAccion As String = Replace(DevStrSecond(Datosq(1), 1), """", "")
        ' Only the exact value "AM" is replaced with the timeout text before it is shown.
        If TextAccion = "AM" Then
            TextAccion = "Tiempo de espera agotado"
        End If
        MsgBox(TextAccion, MsgBoxStyle.Exclamation, "Error al procesar")

        Return False
    End Function


    ''' <summary>
    ''' Decides whether a reply means the service is reachable by looking only at the value in the
    ''' first comma-separated field. Empty input or an empty first field returns False, the four
    ''' local error codes return False, and anything else returns True.
    ''' </summary>
    Private Function VerificarStatus(ByVal errltexto As String) As Boolean

        If errltexto <> "" Then
            Dim errldata() As String
            Dim errldatacami() As String
            ' The padding commas ensure index 0 exists even for text without commas; only
            ' errldata(0) is read.
            errldata = Split(errltexto + ",,,,,,,,,,,,,,,", ",")
            If errldata(0) <> "" Then
                ' Quotes are removed and the field is split on ":", so {"codRespuesta":"MComFail"
                ' gives {codRespuesta and MComFail, with the code at index 1; the field must
                ' contain a colon for index 1 to exist.
                errldatacami = Split(Replace(errldata(0), """", ""), ":")
                If errldatacami(1) = "MComFail" Then 'Sin Comunicación del servicio Merchant
                    Return False
                ElseIf errldatacami(1) = "MNotCont" Then 'Servicio no contratado
                    Return False
                ElseIf errldatacami(1) = "UvSVErr" Then 'Error de Seguridad
                    Return False
                ElseIf errldatacami(1) = "CRefusErr" Then 'Servicio no encontrado
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the same file as AbreConfInicial and also fills PhoneNumberVinculed, but does not
    ''' update PrincipalDataConf or Ndatamerchant. A missing file returns False with the port
    ''' untouched; a read error resets the port to "8085" and returns False.
    ''' </summary>
    Friend Function AbrirConfInicial() As Boolean
        Dim Ncarupa As String = RutaLocal.ToString + "clmalm11" & NrumeroPasarellaInterna & ".dat"
        If My.Computer.FileSystem.FileExists(Ncarupa) = False Then
            Return False
        End If
        Try
            FileOpen(1, Ncarupa, OpenMode.Input)
            Dim StrDataAux As String = ""
            While Not EOF(1)
                Dim LineFromFile As String = LineInput(1) 'recibe les datos codificados de las pinpad
                ' Only the last line survives, minus its first character, as in AbreConfInicial.
                StrDataAux = Mid(LineFromFile, 2)
            End While
            FileClose(1)
            Dim loclL() As String
            loclL = Split(StrDataAux, "|")
            ' Both values are set only when a "|" is present: "8086|555" sets port "8086" and
            ' PhoneNumberVinculed "555", while "8086" changes neither.
            If UBound(loclL) > 0 Then
                MypuertoVpos = loclL(0)
                PhoneNumberVinculed = loclL(1)
            End If
            Return True
        Catch ex As Exception
            MypuertoVpos = "8085"
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Maps a response code to display text by exact string match. Case Else overwrites the initial
    ''' value, so an unknown code, including an empty one, yields the generic unregistered-failure
    ''' text.
    ''' </summary>
    Private Function DIdentificaAnswer(ByVal codigo As String) As String
        Dim n_texto As String = "No registrado"
        Select Case codigo
            Case "00"
                n_texto = "APROBADA"
            Case "01"
                n_texto = "LLAME AL EMISOR"
            Case "02"
                n_texto = "CEDULA INVALIDA"
            Case "03"
                n_texto = "COMERCIO INVALIDO"
            Case "04"
                n_texto = "RETENGA Y LLAME"
            Case "05"
                n_texto = "TRANS.RECHAZADA"
            Case "06"
                n_texto = "ERROR"
            Case "07"
                n_texto = "RETENGA Y LLAME"
            Case "08"
                n_texto = "HONOUR WITH IDENTIFICATION"
            Case "09"
                n_texto = "REQUERIMIENTO EN PROGRESO"
            Case "10"
                n_texto = "APROBADA POR MONTO PARCIAL"
            Case "11"
                n_texto = "APROBADA (VIP)"
            Case "12"
                n_texto = "TRANS.INVALIDA"
            Case "13"
                n_texto = "MONTO INVALIDO"
            Case "14"
                n_texto = "TARJETA INVALIDA"
            Case "15"
                n_texto = "EMISOR INVALIDO"
            Case " 16"
                n_texto = "APPROVE UPDATE TRACK 3"
            Case "17"
                n_texto = "CUSTOMER CANCELLATION"
            Case "18"
                n_texto = "CUSTOMER DISPUTE"
            Case "19"
                n_texto = "REINTENTE TRANS"
            Case "20"
                n_texto = "INVALID RESPONSE"
            Case "21"
                n_texto = "LLAME AL EMISOR***"
            Case "22"
                n_texto = "SUSPECTED MALFUNCTION"
            Case "232"
                n_texto = "UNACCEPTABLE TRANSACTION FEE"
            Case "24"
                n_texto = "FILE UPDATE NOT SUPPORTED BY RECEIVER"
            Case "25"
                n_texto = "REG.NO LOCALIZADO"
            Case "26"
                n_texto = "DUPLICATE FILE UPDATE RECORD. REPLACED"
            Case "27"
                n_texto = "FILE UPDATE FIELD EDIT ERROR"
            Case "28"
                n_texto = "ARCHIVO. NO DISP"
            Case "29"
                n_texto = "FILE UPDATE NOT SUCCESSFUL. CONTACT ACQUIRER"
            Case "30"
                n_texto = "ERROR EN FORMATO"
            Case "31"
                n_texto = "BANCO NO SOPORTADO POR EL SWITCH"
            Case "32"
                n_texto = "COMPLETADA PARCIALMENTE"
            Case "33"
                n_texto = "TARJETA EXPIRADA (4)"
            Case "34"
                n_texto = "SUSPECTED FRAUD"
            Case "35"
                n_texto = "CARD ACCEPTOR CONTACT ACQUIRER"
            Case "36"
                n_texto = "TARJETA RESTRINGIDA"
            Case "37"
                n_texto = "CARD ACCEPTOR ACQUIRER SECURITY"
            Case "38"
                n_texto = "ALLOWABLE PIN TRIES EXCEEDED (5)"
            Case "39"
                n_texto = "NO ES CTA. CREDITO"
            Case "40"
                n_texto = "FUNC.NO SOPORTADA"
            Case "41"
                n_texto = "TARJETA EXTRAVIADA"
            Case "42"
                n_texto = "NO UNIVERSAL ACCOUNT"
            Case "43"
                n_texto = "TARJETA ROBADA"
            Case "44"
                n_texto = "NO INVESTMENT ACCOUNT"
            Case "45"
                n_texto = "RESERVADO PARA ISO USA"
            Case "46"
                n_texto = "RESERVADO PARA ISO USA"
            Case "47"
                n_texto = "RESERVADO PARA ISO USA"
            Case "48"
                n_texto = "RESERVADO PARA ISO USA"
            Case "49"
                n_texto = "RESERVADO PARA ISO USA"
            Case "50"
                n_texto = "RESERVADO PARA ISO USA"
            Case "51"
                n_texto = "FONDO INSUFICIENTE"
            ' Two of the local codes from PreparaErrorXY are listed here too; UvSVErr and
            ' CRefusErr fall to Case Else.
            Case "MNotCont"
                n_texto = "Servicio No Contratado con Agencia"
            Case "MComFail"
                n_texto = "Error de Comunicación con el Servicio Merchant"
            Case "Y2"
                n_texto = " Respcode Is null Or blank"
            Case "AAC"
                n_texto = "TRANSACCION NEGADA POR LA TARJETA"
            Case "TC"
                n_texto = "ACTUALMENTE NO SE MANEJAN APROBACIONES FUERA DE LINEA"
            Case Else
                n_texto = "TRANSACCION NO EXITOSA, FALLA NO REGISTRADA"
        End Select
        Return n_texto
    End Function

    ''' <summary>
    ''' Returns the piece of alm at position nint when it is split on colons, or an empty string
    ''' when there are too few pieces. The appended ":" makes index 1 exist even without a colon:
    ''' "a:b" with nint 1 gives "b", "abc" gives "", and "hora:12:30" gives "12".
    ''' </summary>
    Friend Function DevStrSecond(ByVal alm As String, ByVal nint As Integer) As String
        Dim varAux() As String
        varAux = Split(alm + ":", ":")
        Try
            Return varAux(nint)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Fills the given combo box with operation names in a fixed order. oblo must be a ComboBox or
    ''' CType raises InvalidCastException; existing items are cleared first, so repeated calls do
    ''' not duplicate entries.
    ''' </summary>
    Friend Sub Funciones_listadas(oblo As Object)

        Dim nomb As New ComboBox
        nomb = CType(oblo, ComboBox)

        nomb.Items.Clear()

        ' These texts are written out separately from MerchanServiciosPropiosStr, so renaming an
        ' entry in one list does not change the other.
        nomb.Items.Add("Compra con Tarjetas")
        nomb.Items.Add("Compra con Tarjetas Wifi")
        nomb.Items.Add("Validar Pago Movil")
        nomb.Items.Add("Cambio")
        nomb.Items.Add("Compras con Otros Medios")
        nomb.Items.Add("Compra TDC por Teclado Abierto")
        nomb.Items.Add("Conformación de Cheques")
        nomb.Items.Add("Anulación")
        nomb.Items.Add("Preautorización y Completitud")
        nomb.Items.Add("Avance de Efectivo")
        nomb.Items.Add("Retiro de Efectivo")
        nomb.Items.Add("Consumo y Ajuste")
        nomb.Items.Add("Cards")
        nomb.Items.Add("Cashea")
        nomb.Items.Add("Pago con Otros Medios")
        nomb.Items.Add("Pago o Recarga de Servicios")
        nomb.Items.Add("Precierre de Lote")
        nomb.Items.Add("Cierre de Lote")
        nomb.Items.Add("Imprimir Ultimo Voucher Procesado")
        nomb.Items.Add("Imprimir Ultimo Voucher Aprobado")
        nomb.Items.Add("Imprimir Ultimo Cierre")

    End Sub
    ''' <summary>
    ''' Fills the combo box with names from MerchanServiciosPropiosStr, so each text matches what
    ''' MerchanServiciosPropiosByte accepts and a selected item can be turned back into its code.
    ''' </summary>
    Friend Sub Funciones_listadasCobroPagos(oblo As Object)

        Dim nomb As New ComboBox
        nomb = CType(oblo, ComboBox)

        nomb.Items.Clear()

        nomb.Items.Add(MerchanServiciosPropiosStr(1)) 'tarjetas y otros
        nomb.Items.Add(MerchanServiciosPropiosStr(6)) 'cashea
        nomb.Items.Add(MerchanServiciosPropiosStr(2)) 'validar pagomovil
        nomb.Items.Add(MerchanServiciosPropiosStr(3)) 'TeclaboAbierto Tdc
        nomb.Items.Add(MerchanServiciosPropiosStr(4)) 'Cards
        nomb.Items.Add(MerchanServiciosPropiosStr(5)) 'Emitir Pago Movil
        nomb.Items.Add(MerchanServiciosPropiosStr(6)) 'cashea


    End Sub
    'Servicios de operaciones
    Friend Function MerchanServiciosPropiosStr(nlongi As Byte) As String

        ' Maps codes 1 to 7 to service names; any other value, including 0, returns an empty
        ' string. MerchanServiciosPropiosByte is its inverse, e.g. 4 gives "Cards" and "Cards"
        ' gives 4.
        Dim Xnombre As String = ""
        If nlongi = 1 Then
            Xnombre = "Tarjetas y otros"
        ElseIf nlongi = 2 Then
            Xnombre = "Validar Pago Movil"
        ElseIf nlongi = 3 Then
            Xnombre = "T.Crédito por Teclado"
        ElseIf nlongi = 4 Then
            Xnombre = "Cards"
        ElseIf nlongi = 5 Then
            Xnombre = "Emitir Pago Movil"
        ElseIf nlongi = 6 Then
            Xnombre = "Cashea"
        ElseIf nlongi = 7 Then
            Xnombre = "Tarjetas Wifi"
        End If
        Return Xnombre
    End Function
    'Servicios de operaciones
    Friend Function MerchanServiciosPropiosByte(nlongi As String) As Byte

        ' Unknown or empty names map to 0, which MerchanServiciosPropiosStr turns back into an
        ' empty string; the whole text must match, so "Cards " with a trailing space gives 0.
        Dim Xnombre As Byte = 0
        If nlongi = "Tarjetas y otros" Then
            Xnombre = 1
        ElseIf nlongi = "Validar Pago Movil" Then
            Xnombre = 2
        ElseIf nlongi = "T.Crédito por Teclado" Then
            Xnombre = 3
        ElseIf nlongi = "Cards" Then
            Xnombre = 4
        ElseIf nlongi = "Emitir Pago Movil" Then
            Xnombre = 5
        ElseIf nlongi = "Cashea" Then
            Xnombre = 6
        ElseIf nlongi = "Tarjetas Wifi" Then
            Xnombre = 7
        End If
        Return Xnombre
    End Function

#Region "JasonAdministracion"
    'Establecer comunicacion con las respuestas

    Private Function AdministraResultado(ByVal errltexto As String) As Boolean

        ' Parses a reply into LocalAnswer and reports approval, returning True only for
        ' codRespuesta "00". Because LocalAnswer is cleared first, an empty reply returns False
        ' with LocalAnswer empty and no message box.
        LocalAnswer = ""
        If errltexto = "" Then
            Return False
        End If
        Dim NdatosMerchant As New MyMegaSoftJason
        Dim jsonn As New JavaScriptSerializer
        ' Invalid JSON makes Deserialize throw, and nothing in this function catches it, so the
        ' exception reaches the caller of the public method.
        NdatosMerchant = jsonn.Deserialize(Of MyMegaSoftJason)(errltexto)
        ' If codRespuesta is missing it stays Nothing, which Visual Basic compares equal to "", so
        ' the Else branch runs and shows only mensajeRespuesta.
        If NdatosMerchant.codRespuesta <> "" Then
            '----LE ENVIAMOS LA COMUNICACION-----
            LocalAnswer = NdatosMerchant.mensajeRespuesta + "|" + NdatosMerchant.nombreVoucher + "|" + NdatosMerchant.numSeq + "|" + NdatosMerchant.numeroTarjeta + "|" + NdatosMerchant.cedula + "|" + NdatosMerchant.montoTransaccion + "|" + NdatosMerchant.montoAvance + "|" + NdatosMerchant.montoServicios + "|" + NdatosMerchant.montoServiciosAprobado + "|" + NdatosMerchant.montoDonativo + "|" + NdatosMerchant.tipoCuenta + "|" + NdatosMerchant.tipoTarjeta + "|" + NdatosMerchant.fechaExpiracion + "|" + NdatosMerchant.existeCopiaVoucher + "|" + NdatosMerchant.fechaTransaccion + "|" + NdatosMerchant.horaTransaccion + "|" + NdatosMerchant.terminalVirtual + "|" + NdatosMerchant.tipoTransaccion + "|" + NdatosMerchant.numeroAutorizacion + "|" + NdatosMerchant.codigoAfiliacion + "|" + NdatosMerchant.tid + "|" + NdatosMerchant.numeroReferencia + "|" + NdatosMerchant.nombreAutorizador + "|" + NdatosMerchant.codigoAdquiriente + "|" + NdatosMerchant.numeroLote + "|" + NdatosMerchant.tipoProducto + "|" + NdatosMerchant.bancoEmisorCheque + "|" + NdatosMerchant.numeroCuenta + "|" + NdatosMerchant.numeroCheque + "|" + NdatosMerchant.tipoMonedaFiat + "|" + NdatosMerchant.descrMonedaFiat + "|" + NdatosMerchant.tipoMoneda + "|" + NdatosMerchant.montoDivisa + "|" + NdatosMerchant.descrMoneda + "|" + NdatosMerchant.archivoCierre + "|" + NdatosMerchant.flagImpresion + "|" + NdatosMerchant.medioPago + "|" + NdatosMerchant.voucherServicios + "|" + NdatosMerchant.listaTransServiciosOLB
            ' LocalAnswer now has 39 fields in fixed order, with mensajeRespuesta at position 0;
            ' callers, including LeerCambioPagoMovil, address fields by these positions, so
            ' inserting a field would shift every later one.
            Dim ClaseRespuesta As Boolean = False
            ' Every code other than "00" shows a message box before returning False: the four
            ' local transport codes and "99" get their own titles, and any other code gets the
            ' generic one.
            Select Case NdatosMerchant.codRespuesta
                Case "00"
                    ClaseRespuesta = True
                Case "MComFail" 'Sin Comunicación del servicio Merchant
                    MsgBox("¡No hay comunicación con el Servicio Merchant! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Sin Comunicación del servicio")
                Case "MNotCont" 'Servicio no contratado
                    MsgBox("¡No esta contratado el servicio! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Servicio no contratado")
                Case "UvSVErr" 'Error de Seguridad
                    MsgBox("¡Violación de Seguridad del VPosWebServer! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Error de Seguridad")
                Case "CRefusErr" 'Servicio no encontrado
                    MsgBox("¡conexión No establecida con el Servidor Merchant Remote! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Servicio no encontrado")
                Case "99"
                    MsgBox("¡No se pudo completar la transacción solicitada! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Resultado fallido")
                Case Else
                    MsgBox("¡Error reportado: " + NdatosMerchant.codRespuesta + " - " + NdatosMerchant.mensajeRespuesta + "!", MsgBoxStyle.Exclamation, "Resultado fallido")
            End Select
            Return ClaseRespuesta
        Else
            MsgBox(NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Sin Resultados")
            Return False
        End If

    End Function
    ''' <summary>
    ''' Card variant of AdministraResultado with the same approval rule and messages. LocalAnswer
    ''' keeps the first six positions (message, voucher name, sequence, card number, identity
    ''' number, amount) and leaves many later slots empty.
    ''' </summary>
    Private Function AdministraResultadoCards(ByVal errltexto As String) As Boolean

        LocalAnswer = ""
        If errltexto = "" Then
            Return False
        End If
        Dim NdatosMerchant As New MyMegaSoftJason
        Dim jsonn As New JavaScriptSerializer
        ' As in AdministraResultado, invalid JSON throws out of this function.
        NdatosMerchant = jsonn.Deserialize(Of MyMegaSoftJason)(errltexto)
        Dim lsp As String = NdatosMerchant.listaSaldosPrepago ' requiere tratamiento en lsita array
        Dim tmo As String = ""
        Dim otm As String = ""
        If NdatosMerchant.codRespuesta <> "" Then
            '----LE ENVIAMOS LA COMUNICACION-----
            LocalAnswer = NdatosMerchant.mensajeRespuesta + "|" + NdatosMerchant.nombreVoucher + "|" + NdatosMerchant.numSeq + "|" + NdatosMerchant.numeroTarjeta + "|" + NdatosMerchant.cedula + "|" + NdatosMerchant.montoTransaccion + "|" + NdatosMerchant.fechaExpiracion + "|" + "" + "|" + "|" + "|" + "|" + "|" + NdatosMerchant.fechaExpiracion + "|" + NdatosMerchant.existeCopiaVoucher + "|" + NdatosMerchant.fechaTransaccion + "|" + NdatosMerchant.horaTransaccion + "|" + NdatosMerchant.terminalVirtual + "|" + NdatosMerchant.tipoTransaccion + "|" + NdatosMerchant.numeroAutorizacion + "|" + NdatosMerchant.codigoAfiliacion + "|" + NdatosMerchant.tid + "|" + NdatosMerchant.numeroReferencia + "|" + NdatosMerchant.nombreAutorizador + "|" + NdatosMerchant.codigoAdquiriente + "|" + NdatosMerchant.numeroLote + "|" + NdatosMerchant.tipoProducto + "|" + tmo + "|" + otm + "|" + "|" + "|" + "|" + "|" + "|" + "|" + NdatosMerchant.archivoCierre + "|" + NdatosMerchant.flagImpresion + "|" + "|" + "|"

            Dim ClaseRespuesta As Boolean = False
            Select Case NdatosMerchant.codRespuesta
                Case "00"
                    ClaseRespuesta = True
                Case "MComFail" 'Sin Comunicación del servicio Merchant
                    MsgBox("¡No hay comunicación con el Servicio Merchant! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Sin Comunicación del servicio")
                Case "MNotCont" 'Servicio no contratado
                    MsgBox("¡No esta contratado el servicio! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Servicio no contratado")
                Case "UvSVErr" 'Error de Seguridad
                    MsgBox("¡Violación de Seguridad del VPosWebServer! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Error de Seguridad")
                Case "CRefusErr" 'Servicio no encontrado
                    MsgBox("¡conexión No establecida con el Servidor Merchant Remote! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Servicio no encontrado")
                Case "99"
                    MsgBox("¡No se pudo completar la transacción solicitada! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Resultado fallido")
                Case Else
                    MsgBox("¡Error reportado: " + NdatosMerchant.codRespuesta + " - " + NdatosMerchant.mensajeRespuesta + "!", MsgBoxStyle.Exclamation, "Resultado fallido")
            End Select
            Return ClaseRespuesta
        Else
            MsgBox(NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Sin Resultados")
            Return False
        End If

    End Function
    ''' <summary>
    ''' Order variant of AdministraResultado. It keeps the first six positions of that layout, puts
    ''' the dollar amounts at 7 and 8, and puts idOrden, numSeqOrden and montoFinanciado at
    ''' positions 9 to 11.
    ''' </summary>
    Private Function AdministraResultadoCashea(ByVal errltexto As String) As Boolean

        LocalAnswer = ""
        If errltexto = "" Then
            Return False
        End If
        Dim NdatosMerchant As New MyMegaSoftJason
        Dim jsonn As New JavaScriptSerializer
        NdatosMerchant = jsonn.Deserialize(Of MyMegaSoftJason)(errltexto)
        Dim lsp As String = ""
        Dim tmo As String = ""
        Dim otm As Double = 0
        Dim lsp1 As Double = 0
        ' The four reads share one guard: if a conversion throws, the reads after it keep their
        ' defaults ("" or 0), while the earlier ones keep their values. Example: a
        ' montoTransaccion of "1250" becomes 1250 and CStr writes it back as "1250".
        Try
            lsp = NdatosMerchant.idOrden ' requiere tratamiento en lsita array
            tmo = NdatosMerchant.numSeqOrden ' requiere tratamiento en lsita array
            otm = NdatosMerchant.montoTransaccion
            lsp1 = NdatosMerchant.montoFinanciado
        Catch ex As Exception
        End Try
        If NdatosMerchant.codRespuesta <> "" Then
            '----LE ENVIAMOS LA COMUNICACION-----
            LocalAnswer = NdatosMerchant.mensajeRespuesta + "|" + NdatosMerchant.nombreVoucher + "|" + NdatosMerchant.numSeq + "|" + NdatosMerchant.numeroTarjeta + "|" + NdatosMerchant.cedula + "|" + CStr(otm) + "|" + NdatosMerchant.fechaExpiracion + "|" + NdatosMerchant.montoTransaccionDolares + "|" + NdatosMerchant.montoFinanciadoDolares + "|" + lsp + "|" + tmo + "|" + CStr(lsp1) + "|" + NdatosMerchant.fechaExpiracion + "|" + NdatosMerchant.existeCopiaVoucher + "|" + NdatosMerchant.fechaTransaccion + "|" + NdatosMerchant.horaTransaccion + "|" + NdatosMerchant.terminalVirtual + "|" + NdatosMerchant.tipoTransaccion + "|" + NdatosMerchant.numeroAutorizacion + "|" + NdatosMerchant.codigoAfiliacion + "|" + NdatosMerchant.tid + "|" + NdatosMerchant.numeroReferencia + "|" + NdatosMerchant.nombreAutorizador + "|" + NdatosMerchant.codigoAdquiriente + "|" + NdatosMerchant.numeroLote + "|" + NdatosMerchant.tipoProducto + "|" + "0" + "|" + "0" + "|" + "|" + "|" + "|" + "|" + "|" + "|" + NdatosMerchant.archivoCierre + "|" + NdatosMerchant.flagImpresion + "|" + "|" + "|"
            Dim ClaseRespuesta As Boolean = False
            Select Case NdatosMerchant.codRespuesta
                Case "00"
                    ClaseRespuesta = True
                Case "MComFail" 'Sin Comunicación del servicio Merchant
                    MsgBox("¡No hay comunicación con el Servicio Merchant! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Sin Comunicación del servicio")
                Case "MNotCont" 'Servicio no contratado
                    MsgBox("¡No esta contratado el servicio! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Servicio no contratado")
                Case "UvSVErr" 'Error de Seguridad
                    MsgBox("¡Violación de Seguridad del VPosWebServer! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Error de Seguridad")
                Case "CRefusErr" 'Servicio no encontrado
                    MsgBox("¡conexión No establecida con el Servidor Merchant Remote! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Servicio no encontrado")
                Case "99"
                    MsgBox("¡No se pudo completar la transacción solicitada! " + NdatosMerchant.codRespuesta + " // " + NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Resultado fallido")
                Case Else
                    MsgBox("¡Error reportado: " + NdatosMerchant.codRespuesta + " - " + NdatosMerchant.mensajeRespuesta + "!", MsgBoxStyle.Exclamation, "Resultado fallido")
            End Select
            Return ClaseRespuesta
        Else
            MsgBox(NdatosMerchant.mensajeRespuesta, MsgBoxStyle.Exclamation, "Sin Resultados")
            Return False
        End If

    End Function

    'Establecer comunicacion antes del JSON
    Private Function AdministraResultadoOriginal(ByVal errltexto As String) As Boolean

        ' Parses by cutting the reply on commas instead of deserializing. Fields 1 to 30 go into
        ' LocalAnswer still in key:value form, and a value that contains a comma is split across
        ' two positions.
        LocalAnswer = ""
        If errltexto <> "" Then
            Dim errldata() As String
            Dim errldatacami() As String
            ' Thirty padding commas make indices 0 to 30 exist for any input, so the fixed reads
            ' below stay in range.
            errldata = Split(errltexto + ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,", ",")
            If errldata(0) <> "" Then
                errldatacami = Split(Replace(errldata(0), """", ""), ":")
                LocalAnswer = errldata(1) + "|" + errldata(2) + "|" + errldata(3) + "|" + errldata(4) + "|" + errldata(5) + "|" + errldata(6) + "|" + errldata(7) + "|" + errldata(8) + "|" + errldata(9) + "|" + errldata(10) + "|" + errldata(11) + "|" + errldata(12) + "|" + errldata(13) + "|" + errldata(14) + "|" + errldata(15) + "|" + errldata(16) + "|" + errldata(17) + "|" + errldata(18) + "|" + errldata(19) + "|" + errldata(20) + "|" + errldata(21) + "|" + errldata(22) + "|" + errldata(23) + "|" + errldata(24) + "|" + errldata(25) + "|" + errldata(26) + "|" + errldata(27) + "|" + errldata(28) + "|" + errldata(29) + "|" + errldata(30)
                ' Only "00" returns True; unlike AdministraResultado, unrecognised codes return
                ' False without a message.
                If errldatacami(1) = "00" Then
                    Return True
                ElseIf errldatacami(1) = "MComFail" Then 'Sin Comunicación del servicio Merchant
                    MsgBox("¡No hay comunicación con el Servicio Merchant! " + errldata(0) + " // " + errldata(1), MsgBoxStyle.Exclamation, "Sin Comunicación del servicio")
                    Return False
                ElseIf errldatacami(1) = "MNotCont" Then 'Servicio no contratado
                    MsgBox("¡No esta contratado el servicio! " + errldata(0) + " // " + errldata(1), MsgBoxStyle.Exclamation, "Servicio no contratado")
                    Return False
                ElseIf errldatacami(1) = "UvSVErr" Then 'Error de Seguridad
                    MsgBox("¡Violación de Seguridad del VPosWebServer! " + errldata(0) + " // " + errldata(1), MsgBoxStyle.Exclamation, "Error de Seguridad")
                    Return False
                ElseIf errldatacami(1) = "CRefusErr" Then 'Servicio no encontrado
                    MsgBox("¡conexión No establecida con el Servidor Merchant Remote! " + errldata(0) + " // " + errldata(1), MsgBoxStyle.Exclamation, "Servicio no encontrado")
                    Return False
                ElseIf errldatacami(1) = "99" Then
                    MsgBox("¡No se pudo completar la transacción solicitada! " + errldata(0) + " // " + errldata(1), MsgBoxStyle.Exclamation, "Resultado fallido")
                    Return False
                Else
                    Return False
                End If
            Else
                ' With an empty first field, the message is taken from the value part of field 1,
                ' which must contain a colon.
                Dim errlinea() As String = Split(errldata(1), ":")
                MsgBox(Replace(errlinea(1), """", ""), MsgBoxStyle.Exclamation, "Sin Resultados")
                Return False
            End If
        Else
            Return False
        End If

    End Function

#End Region

#Region "CashfreeOperaciones"


    ''' <summary>
    ''' Opens the order dialog instead of sending a request. After the amount and identity checks,
    ''' it clears the shared NMerchantParam, hands the data to Tpay_Cashea and returns whatever
    ''' NMerchantParam holds once the modal dialog closes.
    ''' </summary>
    Friend Function ProcesarCasheaM(ByVal Nmonto As Double, ByVal Ncedula As String, NroPedido As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")

        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If
        ' Unlike the card operations, a non-numeric or empty identity number is rejected here with
        ' code 197.
        If TcCedula = "" Then
            MsgBox("Numero de Identificación inválido", MsgBoxStyle.Exclamation, "Campo Requerido")
            Return "197|Cédula Incorrecto"
        End If
        ' Clearing first keeps a previous operation's text from being returned if the dialog
        ' writes nothing.
        NMerchantParam.Length = 0
        ' SetInfoData must run before ShowDialog, so that the dialog opens with this amount and
        ' order number.
        Call Tpay_Cashea.SetInfoData(Nmonto, Ncedula, NroPedido, 2)
        Tpay_Cashea.ShowDialog()
        Return NMerchantParam.ToString

    End Function

    ''' <summary>
    ''' Creates an order on the metodo_cashea route with the amount in minor units and the cleaned
    ''' identity number; unlike the other purchases, the amount is not checked for being positive.
    ''' </summary>
    Friend Function CasheaNewOrden(ByVal Ncedula As String, NMonto As Double) As String
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If
        ' The amount conversion is written with chained String.Replace calls but yields the same
        ' digits as TCMONTO in the other methods.
        Dim _RequestParam As String = """accion"":""creacionCashea"",""montoTransaccion"":""" + Replace(My_Formati(NMonto, DecTot, 0), ",", "").Replace(".", "") + """,""cedula"":""" + TcCedula + """"
        ' metodo_cashea replies are parsed by AdministraResultadoCashea, whose layout carries the
        ' order id and sequence back to the caller.
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo_cashea")
        If AdministraResultadoCashea(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If

    End Function
    ''' <summary>
    ''' Cancels an order by its sequence number, sent exactly as given.
    ''' </summary>
    Friend Function CasheaCancelOrden(ByVal nsecorden As String) As String
        Dim _RequestParam As String = """accion"":""cancelacionCashea"",""numSeqOrden"":""" + nsecorden + """"
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo_cashea")
        If AdministraResultadoCashea(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function
    ''' <summary>
    ''' Confirms an order by its id together with the amount, converted to minor units like the
    ''' other requests.
    ''' </summary>
    Friend Function CasheaAprobarOrden(ByVal NroIDOrden As String, NMonto As Double) As String
        Dim _RequestParam As String = """accion"":""confirmacionCashea"",""montoTransaccion"":""" + Replace(My_Formati(NMonto, DecTot, 0), ",", "").Replace(".", "") + """,""idOrden"":""" + NroIDOrden + """"
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo_cashea")
        If AdministraResultadoCashea(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function

#End Region


#Region "CardsOperaciones"

    ''' <summary>
    ''' Like ProcesarCasheaM, hands the work to a modal dialog: it clears NMerchantParam, passes the
    ''' amount and the raw identity number to TpayCardsNew, and returns NMerchantParam after the
    ''' dialog closes.
    ''' </summary>
    Friend Function ProcesarCardsM(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String) As String 'Listo
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If
        '-------------DATOS LOCALES 
        '--------------------------------
        Dim TCMONTO As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        NMerchantParam.Length = 0
        Call TpayCardsNew.SetDataEspacios(Nmonto, Ncedula)
        TpayCardsNew.ShowDialog()
        Return NMerchantParam.ToString


    End Function

    ''' <summary>
    ''' Queries a prepaid card on the metodo_cards route using the identity number, card number and
    ''' expiry; the reply is parsed by AdministraResultadoCards.
    ''' </summary>
    Friend Function ConsultaCardsM(ByVal Ncedula As String, ByVal Npan As String, ByVal Nvence As String) As String
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        Dim Vence As String = Nvence.Replace("/", "").Replace("-", "") ' recibe este formato 11/23 o 11-23 o 1123
        Dim Vence2 As String = Right(Vence, 2) + Mid(Vence, 3, 2)
        ' pasar a 2311 
        Vence2 = "9912"
        Dim _RequestParam As String = """accion"":""consultaDeCardsPrepago"",""cedula"":""" + TcCedula + """,""numeroTarjeta"":""" + Npan + """,""fechaVcmto"":""" + Vence2 + """"
        ' metodo_cards replies go to AdministraResultadoCards, not AdministraResultado, so the
        ' LocalAnswer positions follow the card layout.
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo_cards")
        If AdministraResultadoCards(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' PIN maintenance request for the card, with the same parameters and reply handling as
    ''' ConsultaCardsM.
    ''' </summary>
    Friend Function CambioPinCardsM(ByVal Ncedula As String, ByVal Npan As String, ByVal Nvence As String) As String
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If

        Dim Vence As String = Nvence.Replace("/", "").Replace("-", "") ' recibe este formato 11/23 o 11-23 o 1123
        Dim Vence2 As String = Right(Vence, 2) + Mid(Vence, 3, 2)
        ' pasar a 2311 
        Vence2 = "9912"

        Dim _RequestParam As String = """accion"":""mantenimientoPINTVirtual"",""cedula"":""" + TcCedula + """,""numeroTarjeta"":""" + Npan + """,""fechaVcmto"":""" + Vence2 + """"
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo_cards")
        If AdministraResultadoCards(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function
    ''' <summary>
    ''' Pays from a card wallet: saldoPagar carries the amount and tipoMonedero is chosen from
    ''' NtipoPay.
    ''' </summary>
    Friend Function PagoCardsM(ByVal Nmonto As Double, ByVal Ncedula As String, Npan As String, Nvence As String, NtipoPay As String) As String 'Listo
        Dim TcCedula As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(TcCedula) = False Then
            TcCedula = ""
        End If
        ' Only commas are removed here, so any decimal point the formatter emits stays in
        ' saldoPagar, unlike montoTransaccion elsewhere; e.g. "1,234.50" would be sent as
        ' "1234.50".
        Dim TCMONTO As String = Replace(My_Formati(Nmonto, DecTot, 0), ",", "")
        Dim Vence As String = Nvence.Replace("/", "").Replace("-", "") ' recibe este formato 11/23 o 11-23 o 1123
        Dim Vence2 As String = Right(Vence, 2) + Mid(Vence, 3, 2)
        ' pasar a 2311 
        Vence2 = "9912"
        Dim Nmoneda As String = "4"
        ' Only the exact text "Prepago Euros" selects 9; any other NtipoPay keeps 4.
        If NtipoPay = "Prepago Euros" Then
            Nmoneda = "9"
        End If
        Dim _RequestParam As String = """accion"":""compraTVirtualCards"",""cedula"":""" + TcCedula + """,""numeroTarjeta"":""" + Npan + """,""saldoPagar"":""" + TCMONTO + """,""tipoMonedero"":""" + Nmoneda + """,""fechaVcmto"":""" + Vence2 + """"
        Dim ResultInforma As String = SendCommVpos(_RequestParam, "metodo_cards")
        If AdministraResultadoCards(ResultInforma) = True Then
            Return "200" + "|" + LocalAnswer
        Else
            Return "199" + "|" + LocalAnswer
        End If
    End Function
#End Region


End Class
