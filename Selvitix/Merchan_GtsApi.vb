' Runs an external GtsApi.exe to validate mobile payments and transfers, send mobile payments and
' charge customers, then reads the program's reply from a text file and turns it into a
' pipe-separated answer. Each operation method rejects non-positive amounts, builds a reference,
' loads the two configured folders through ValidarDatosInfParam, and starts the executable with
' command-line switches through ProcesarOperaciones. It then reads "<voucher
' folder>\<reference>.txt" with LeerResultado and parses it with AdministraResultados, which
' leaves the reply in LocalAnswer for the caller to prefix with 201 or 199. The folders come
' either from the shared Ndatamerchant buffer or from a local .dat file written by CierraConfVpos.
' The remaining members fill combo boxes with operation names and map those names to and from
' numeric codes.
Imports System.Text
Imports System.IO
Imports System.Diagnostics
Imports System.Resources

Public Class Merchan_GtsApi
    ''' <summary>
    ''' Folder where the executable leaves its result files, named after the reference;
    ''' Imprime_UltimoVoucher also takes the newest file here.
    ''' </summary>
    Private RutaBouchers As String
    ''' <summary>
    ''' Folder that holds GtsApi.exe; while it is empty, ValidarDatosInfParam keeps trying to load
    ''' the configuration.
    ''' </summary>
    Private RutaGTSApiLocal As String
    ''' <summary>
    ''' Written by AdministraResultados and read by the operation methods right after that call, so
    ''' two operations must not run interleaved on one instance.
    ''' </summary>
    Private LocalAnswer As String = ""
    ''' <summary>
    ''' Part of the configuration file name, which becomes "clmalm114.dat" inside RutaLocal.
    ''' </summary>
    Private Const NrumeroPasarellaInterna As Byte = 4
    ''' <summary>
    ''' Last line of the configuration file without its first character, laid out as "exe
    ''' folder|voucher folder".
    ''' </summary>
    Private PrincipalDataConf As String = ""

    ''' <summary>
    ''' Operation code 0 (mobile payment search) returns "201|" plus the parsed reply when the
    ''' status is APROBADO, and "199|" plus the reply otherwise. A non-positive amount or a failed
    ''' process start returns a PreparaErrAnswer string instead.
    ''' </summary>
    Friend Function Validar_PagoMovil(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String, ByVal Ndescribe As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return Me.PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim nPrecio As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        ' Removes dashes and dots, so "V-12.345.678" becomes "V12345678"; ProcesarOperaciones adds
        ' a letter only when the ID starts with a digit.
        Dim nMDocId As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        Dim confmran = GenerarNumeroAleatorioEntre(1, 1000).ToString
        Dim nHora As String = Replace(Replace(Format(TimeOfDay(), "HH:mm:ss"), ":", ""), "/", "")
        ' The reference is a random 1 to 1000 number, then day, month and year (not zero-padded),
        ' then HHmmss. "HH" is the 24-hour hour. The result is at most 4+2+2+4+6 = 18 characters,
        ' under the 30 limit.
        Dim NroReferencia As String = Left(confmran & Today.Date.Day & Today.Date.Month & Today.Date.Year & nHora, 30)

        ' Must run before ProcesarOperaciones and LeerResultado, because both build their paths
        ' from the folder fields.
        ValidarDatosInfParam()


        ' False only when the process could not be started or waited on; a run that writes no
        ' result file still goes on to the read.
        If Not ProcesarOperaciones(0, NroReferencia, Nmonto, nMDocId) Then
            MsgBox("¡Proceso no ejecutado en la interfaz de GtsApi!", vbExclamation, "Error al procesar parametros")
            Return Me.PreparaErrAnswer(199, "Proceso no ejecutado en la interfaz de GtsApi")
        End If

        ' An empty string (no file, or a read error) makes AdministraResultados return False with
        ' an empty LocalAnswer, so the caller receives "199|".
        Dim errteres As String = LeerResultado(NroReferencia)

        If AdministraResultados(errteres, 0) Then
            Return "201|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    ''' <summary>
    ''' Same flow as Validar_PagoMovil with operation code 1 (transfer search); the reply is parsed
    ''' with the transfer field layout (negwr = 1).
    ''' </summary>
    Friend Function Validar_TransferenciaRecibida(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String, ByVal Ndescribe As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return Me.PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim nPrecio As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nMDocId As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        Dim confmran = GenerarNumeroAleatorioEntre(1, 1000).ToString
        Dim nHora As String = Replace(Replace(Format(TimeOfDay(), "HH:mm:ss"), ":", ""), "/", "")
        Dim NroReferencia As String = Left(confmran & Today.Date.Day & Today.Date.Month & Today.Date.Year & nHora, 30)

        ValidarDatosInfParam()

        If Not ProcesarOperaciones(1, NroReferencia, Nmonto, nMDocId) Then
            MsgBox("¡Proceso no ejecutado en la interfaz de GtsApi!", vbExclamation, "Error al procesar parametros")
            Return Me.PreparaErrAnswer(199, "Proceso no ejecutado en la interfaz de GtsApi")
        End If

        Dim errteres As String = LeerResultado(NroReferencia)

        If AdministraResultados(errteres, 1) Then
            Return "201|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Operation code 3 sends the amount with -pagoc2p:1 and parses the reply with the default
    ''' field layout.
    ''' </summary>
    Friend Function Enviar_Cobro(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String, ByVal Ndescribe As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return Me.PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim nPrecio As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nMDocId As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        Dim confmran = GenerarNumeroAleatorioEntre(1, 1000).ToString
        Dim nHora As String = Replace(Replace(Format(TimeOfDay(), "HH:mm:ss"), ":", ""), "/", "")
        Dim NroReferencia As String = Left(confmran & Today.Date.Day & Today.Date.Month & Today.Date.Year & nHora, 30)

        ValidarDatosInfParam()

        If Not ProcesarOperaciones(3, NroReferencia, Nmonto, nMDocId) Then
            MsgBox("¡Proceso no ejecutado en la interfaz de GtsApi!", vbExclamation, "Error al procesar parametros")
            Return Me.PreparaErrAnswer(199, "Proceso no ejecutado en la interfaz de GtsApi")
        End If

        Dim errteres As String = LeerResultado(NroReferencia)

        If AdministraResultados(errteres, 3) Then
            Return "201|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Operation code 2 sends the amount with all search and C2P flags at 0; the reply is parsed
    ''' with the default layout, as in Enviar_Cobro.
    ''' </summary>
    Friend Function EnviarCambio(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal TipoMoneda As String, ByVal Nropedidofactura As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return Me.PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim nPrecio As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nMDocId As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        Dim confmran = GenerarNumeroAleatorioEntre(1, 1000).ToString
        Dim nHora As String = Replace(Replace(Format(TimeOfDay(), "HH:mm:ss"), ":", ""), "/", "")
        Dim NroReferencia As String = Left(confmran & Today.Date.Day & Today.Date.Month & Today.Date.Year & nHora, 30)

        ValidarDatosInfParam()


        If Not ProcesarOperaciones(2, NroReferencia, Nmonto, nMDocId) Then
            MsgBox("¡Proceso no ejecutado en la interfaz de GtsApi!", vbExclamation, "Error al procesar parametros")
            Return Me.PreparaErrAnswer(199, "Proceso no ejecutado en la interfaz de GtsApi")
        End If

        Dim errteres As String = LeerResultado(NroReferencia)

        If AdministraResultados(errteres, 3) Then
            Return "201|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If
    End Function

    ''' <summary>
    ''' Prints the most recently written file in the voucher folder by passing its path to
    ''' ReciboAllPos with a "****" prefix and colons removed, so "C:\v\a.txt" is sent as
    ''' "C\v\a.txt".
    ''' </summary>
    Friend Function Imprime_UltimoVoucher() As String
        ValidarDatosInfParam()
        Dim buscapath As String = Me.RutaBouchers
        Dim archivo As String = ""

        Try
            ' GetFiles throws when the folder is empty, unset or missing; the Catch turns that
            ' into the 199 "Error al procesar consulta" answer.
            Dim folderEstados As String() = Directory.GetFiles(RutaBouchers)
            ' An empty folder gives Nothing, archivo stays "", and FileExists("") is False, so the
            ' "No Existe" answer is returned.
            Dim max As String = folderEstados.OrderByDescending(Function(x) New FileInfo(x).LastWriteTime).FirstOrDefault()
            If Not String.IsNullOrEmpty(max) Then
                archivo = max
            End If
            If Not My.Computer.FileSystem.FileExists(archivo) Then
                Return Me.PreparaErrAnswer(199, "No Existe el Número de Voucher")
            Else
                Call ReciboAllPos("****" & Replace(archivo, ":", "") & "|")
                Return Me.PreparaErrAnswer(201, "Resultado Satisfactorio - Voucher Impreso")
            End If

        Catch ex As Exception
            Return Me.PreparaErrAnswer(199, "Error al procesar consulta")
        End Try
    End Function

    ''' <summary>
    ''' Returns True whatever rifinfo holds.
    ''' </summary>
    Friend Function ChecK_Status_legal(ByVal rifinfo As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' True when GtsApi.exe exists in the configured folder; a trailing backslash is added first,
    ''' so "C:\gts" and "C:\gts\" both check "C:\gts\GtsApi.exe".
    ''' </summary>
    Friend Function ChecK_Status_Run() As Boolean
        ValidarDatosInfParam()
        Dim nips As String = Me.RutaGTSApiLocal

        If Not Strings.Right(nips, 1) = "\" Then
            nips = nips & "\"
        End If

        Return My.Computer.FileSystem.FileExists(nips & "GtsApi.exe")

    End Function

    ''' <summary>
    ''' Builds a fixed-position answer: code, an empty field, "TRANSACC", the message, two zeros, a
    ''' run of empty fields and a closing 0. For example (199, "Monto Incorrecto") begins
    ''' "199||TRANSACC|Monto Incorrecto|0|0|".
    ''' </summary>
    Friend Function PreparaErrAnswer(ByVal ulo As Integer, ByVal nmensaje As String) As String
        Dim MNotCont As String = "MNotCont"
        Dim Vmensaje As String = "nmensaje"
        MNotCont = CStr(ulo)
        Vmensaje = nmensaje
        Return MNotCont & "|" & "|" & "TRANSACC" & "|" & Vmensaje & "|0|0|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & 0 & "|"
    End Function
    ''' <summary>
    ''' Parses a comma-separated reply whose first field is the status. In the default layout,
    ''' fields 1 to 6 are number, month, day, amount, year and description. With negwr = 1 they are
    ''' reference (field 2, quotes removed), month 3, day 4, authorization 6, year (first four
    ''' characters of 7) and description 8, with the amount left blank. Returns True only for an
    ''' exact "APROBADO".
    ''' </summary>
    Friend Function AdministraResultados(ByVal errltexto As String, ByVal negwr As Byte) As Boolean
        LocalAnswer = ""
        If errltexto = "" Then
            Return False
        End If
        ' Line breaks are removed and ten commas appended so indexes up to 8 exist even for a
        ' short reply: "APROBADO,123" splits into 12 elements, the last 10 empty.
        Dim qoch As String() = Split(errltexto.Replace(vbCrLf, "") & StrDup(10, ","), ",")
        If errltexto = "" Then
            qoch(1) = "Sin Datos"
        End If
        If Not (errltexto = "") Then
            Dim Var0Diftrx As String = "199"
            Dim pokerse As Boolean = False
            Dim res1 As String = qoch(0)
            Dim res2 As String = qoch(1)         ' codigodbtrx
            Dim resAUT As String = ""
            Dim ref_ano As String = qoch(5)
            Dim ref_nro As String = qoch(1)
            Dim ref_mes As String = qoch(2)
            Dim ref_dia As String = qoch(3)
            Dim ref_mont As String = qoch(4)
            Dim ref_desc As String = qoch(6)
            If negwr = 1 Then
                ref_nro = qoch(2).Replace(Chr(34), "")
                ref_mes = qoch(3)
                ref_dia = qoch(4)
                resAUT = qoch(6)
                ref_ano = Left(qoch(7), 4)
                ref_desc = qoch(8)
                ref_mont = ""
            End If
            ' The match is exact and case-sensitive; any other status shows field 1 in a message
            ' box and keeps code 199.
            If res1 = "APROBADO" Then
                pokerse = True
                Var0Diftrx = "201"
            Else
                MsgBox("¡Error del tipo: " & res2 & "!", vbExclamation, "Error: " & res2)
                pokerse = False
            End If
            ' Order: status, code, field 1, amount, day, reference, authorization, year, amount
            ' again, month, the text of Main.LblFecaja, description, status, then seven empty
            ' fields; callers put another 201 or 199 in front.
            LocalAnswer = res1 & "|" & Var0Diftrx & "|" & res2 & "|" & ref_mont & "|" & ref_dia & "|" & ref_nro & "|" & resAUT & "|" & ref_ano & "|" & ref_mont & "|" & ref_mes & "|" & Main.LblFecaja.Text & "|" & ref_desc & "|" & res1 & "|||||||"
            Return pokerse
        Else
            MsgBox("Sin Datos procesados", vbExclamation, "Sin Resultados")
            Return (False)
        End If
    End Function


    ''' <summary>
    ''' Clears the shared buffer and, only if the configuration file was read, refills it with a
    ''' fixed label followed by the configuration line.
    ''' </summary>
    Friend Function IniciarConf() As Boolean
        Ndatamerchant.Length = 0
        If AbreConfInicial() Then
            ReAsignarVariablePrincipal()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the file under file number 1, so no other file may be open under that number at the
    ''' same time. A missing file or a read error returns False and leaves the folder fields as they
    ''' were.
    ''' </summary>
    Friend Function AbreConfInicial() As Boolean
        Dim nvarsr As String = RutaLocal.ToString & "clmalm11" & NrumeroPasarellaInterna & ".dat"
        If Not My.Computer.FileSystem.FileExists(nvarsr) Then
            Return False
        End If
        Try
            FileOpen(1, nvarsr, OpenMode.Input)
            Dim lidata As String
            Do While Not EOF(1)
                lidata = LineInput(1)
                ' Each line overwrites the previous one, so only the last line counts; Mid drops
                ' the leading "x" that CierraConfVpos writes.
                PrincipalDataConf = Mid(lidata, 2)
            Loop
            FileClose(1)
            PreparaVariablesDatos()
            Return True
        Catch
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Replaces the whole file with one line, "x" followed by nptovpos, which AbreConfInicial later
    ''' reads back without the "x"; nptovpos should be "exe folder|voucher folder".
    ''' </summary>
    Friend Function CierraConfVpos(ByVal nptovpos As String) As Boolean
        Dim nvarsr As String = RutaLocal.ToString & "clmalm11" & NrumeroPasarellaInterna & ".dat"
        Try
            FileOpen(1, nvarsr, OpenMode.Output)
            PrintLine(1, "x" & nptovpos)
            FileClose(1)
            Return True
        Catch
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The buffer becomes "label|exe folder|voucher folder", which is why AsignarVariables reads
    ''' indexes 1 and 2 while PreparaVariablesDatos reads 0 and 1 from the raw line.
    ''' </summary>
    Sub ReAsignarVariablePrincipal()
        Ndatamerchant.Length = 0
        Ndatamerchant.Append("Sistemas DordaBex - Selvitix " & "|" & PrincipalDataConf)
    End Sub
    ''' <summary>
    ''' Uses the shared buffer first and falls back to the file only if the exe folder is still
    ''' empty. With "=", an unset (Nothing) string counts as "". A failed file read is ignored here,
    ''' leaving the fields unset.
    ''' </summary>
    Sub ValidarDatosInfParam()
        If RutaGTSApiLocal = "" And Ndatamerchant.ToString <> "" Then
            AsignarVariables()
        End If
        If RutaGTSApiLocal = "" Then
            AbreConfInicial()
        End If
    End Sub
    ''' <summary>
    ''' "label|C:\gts|C:\v" sets the exe folder to "C:\gts" and the vouchers to "C:\v"; with only
    ''' two parts, the voucher folder is left unchanged.
    ''' </summary>
    Private Sub AsignarVariables()
        Dim posesr As String = Ndatamerchant.ToString
        Dim splposer() As String = Split(posesr, "|")
        If UBound(splposer) > 0 Then
            Me.RutaGTSApiLocal = splposer(1)
            If UBound(splposer) > 1 Then
                Me.RutaBouchers = splposer(2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Needs at least one "|"; a line without one leaves both folders unchanged.
    ''' </summary>
    Private Sub PreparaVariablesDatos()
        Dim splposer() As String = Split(PrincipalDataConf, "|")
        If UBound(splposer) > 0 Then
            Me.RutaGTSApiLocal = splposer(0)
            Me.RutaBouchers = splposer(1)
        End If
    End Sub

    ''' <summary>
    ''' The Object is converted to ComboBox at run time, so passing any other control throws.
    ''' </summary>
    Friend Sub Funciones_listadas(ByVal oblo As Object)
        Dim cblbso As New ComboBox
        cblbso = oblo
        cblbso.Items.Clear()
        cblbso.Items.Add("Validar Pago Movil")
        cblbso.Items.Add("Validar Transferencia Recibida")
        cblbso.Items.Add("Emitir Pago Movil")
        cblbso.Items.Add("Realizar Cobro a Cliente C2P")
        cblbso.Items.Add("Imprimir Ultimo Voucher")

    End Sub
    ''' <summary>
    ''' Codes 1 to 4 map to labels, and any other value gives "". MerchanServiciosPropiosByte is the
    ''' exact inverse for these four strings.
    ''' </summary>
    Friend Function MerchanServiciosPropiosStr(ByVal nlongi As Byte) As String
        Dim retorson As String = ""
        If nlongi = 1 Then
            retorson = "Validar Pago Movil"
        ElseIf nlongi = 2 Then
            retorson = "Validar Transferencia"
        ElseIf nlongi = 3 Then
            retorson = "Realizar Cobro"
        ElseIf nlongi = 4 Then
            retorson = "Emitir Pago Movil"
        End If
        Return retorson
    End Function

    ''' <summary>
    ''' Exact, case-sensitive text match; unknown text returns 0.
    ''' </summary>
    Friend Function MerchanServiciosPropiosByte(ByVal nlongi As String) As Byte
        Dim retorson As Byte = 0
        If nlongi = "Validar Pago Movil" Then
            retorson = 1
        ElseIf nlongi = "Validar Transferencia" Then
            retorson = 2
        ElseIf nlongi = "Realizar Cobro" Then
            retorson = 3
        ElseIf nlongi = "Emitir Pago Movil" Then
            retorson = 4
        End If
        Return retorson
    End Function


    ''' <summary>
    ''' Items are added in code order, so a selected index plus one equals the code
    ''' MerchanServiciosPropiosByte returns for that item.
    ''' </summary>
    Friend Sub Funciones_listadasCobroPagos(ByVal oblo As Object)
        Dim cblbso As New ComboBox
        cblbso = oblo
        cblbso.Items.Clear()
        cblbso.Items.Add(Me.MerchanServiciosPropiosStr(1))
        cblbso.Items.Add(Me.MerchanServiciosPropiosStr(2))
        cblbso.Items.Add(Me.MerchanServiciosPropiosStr(3))
        cblbso.Items.Add(Me.MerchanServiciosPropiosStr(4))
    End Sub


    ''' <summary>
    ''' Builds the switch string for the operation code, starts GtsApi.exe hidden and blocks with no
    ''' timeout until it exits. Returns True once it has exited, whatever its exit code.
    ''' </summary>
    Private Function ProcesarOperaciones(ByVal TipoOperacion As Byte, ByVal RefrenciaNro As String, ByVal monto As Double, ByVal nCedulaCliente As String) As Boolean
        Dim VarEnv As String = ""
        Dim Tmonto As String = PrepararMontosDBLparaDB(monto)
        Dim LetraTercera As String
        nCedulaCliente = Replace(Replace(nCedulaCliente, " ", ""), Chr(34), "")
        If nCedulaCliente <> "" Then
            Dim nrocant As Int16 = 0
            nrocant = CInt(nCedulaCliente.Length)
            ' An ID starting with a digit gets a letter: "12345678" (8 characters) becomes
            ' "V12345678", "123456789" becomes "J123456789". IDs starting with a letter are kept,
            ' and an empty ID skips this block, so Substring is not reached.
            Dim retiplet As String = nCedulaCliente.Substring(0, 1)
            Dim Arebollar As Boolean = False
            If IsNumeric(retiplet) Then
                Arebollar = True
            End If
            If Arebollar Then
                LetraTercera = "V"
                If nrocant >= 9 Then
                    LetraTercera = "J"
                End If
                nCedulaCliente = LetraTercera & nCedulaCliente
            End If
        End If
        ' Only codes 2 and 3 send the amount; any code outside 0 to 3 leaves the switch string
        ' empty, and the program starts with no arguments.
        Select Case TipoOperacion
            Case 0			 '" Validacion de Pago MOVIL//  Recibida
                VarEnv = " -referencia:" & RefrenciaNro & " -solobusqueda:1 -solobusquedatransf:0 -pagoc2p:0 -cicliente:" & nCedulaCliente
            Case 1			 '" Validar TRANSFERENCIA//  Recibida
                VarEnv = " -referencia:" & RefrenciaNro & " -solobusqueda:0 -solobusquedatransf:1 -pagoc2p:0 -cicliente:" & nCedulaCliente
            Case 2			 '" Envio Pago Movil//  Cambio
                VarEnv = " -monto:" & Tmonto & " -referencia:" & RefrenciaNro & " -cicliente:" & nCedulaCliente & " -solobusqueda:0 -solobusquedatransf:0 -pagoc2p:0"
            Case 3			 '" Cobro Cliente//  carro de compras
                VarEnv = " -monto:" & Tmonto & " -referencia:" & RefrenciaNro & " -cicliente:" & nCedulaCliente & " -solobusqueda:0 -solobusquedatransf:0 -pagoc2p:1 "
        End Select

        Dim VNextLinea As String = Me.RutaGTSApiLocal
        If Not Strings.Right(VNextLinea, 1) = "\" Then
            VNextLinea = VNextLinea & "\"
        End If

        Try
            Dim start As New System.Diagnostics.ProcessStartInfo()
            start.FileName = VNextLinea & "GtsApi.exe"
            start.Arguments = VarEnv
            start.WindowStyle = ProcessWindowStyle.Hidden
            Using proceso As System.Diagnostics.Process = Process.Start(start)
                proceso.WaitForExit()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads "&lt;voucher folder&gt;\&lt;reference&gt;.txt" as UTF-8 and rebuilds it with CRLF
    ''' after every line. A missing file or a read error returns "", which AdministraResultados
    ''' treats as a failed reply.
    ''' </summary>
    Private Function LeerResultado(ByVal Ncontrat As String) As String
        Dim VNextLinea As String = Me.RutaBouchers
        If Not Strings.Right(VNextLinea, 1) = "\" Then
            VNextLinea = VNextLinea & "\"
        End If
        VNextLinea = VNextLinea & Ncontrat & ".txt"
        Dim tera As String = ""
        If Not My.Computer.FileSystem.FileExists(VNextLinea) Then
            Return tera '" no existe
        End If
        Try
            Dim objreader As New System.IO.StreamReader(VNextLinea, System.Text.Encoding.UTF8)
            Dim bLinea As String = ""
            Do
                bLinea = objreader.ReadLine()
                If Not bLinea Is Nothing Then
                    tera = tera & bLinea & vbCrLf
                End If
            Loop Until bLinea Is Nothing
            objreader.Close()
            objreader.Dispose()
            Return tera
        Catch
            Return ""
        End Try
    End Function
End Class
