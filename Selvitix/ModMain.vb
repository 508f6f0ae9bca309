' Holds the program's shared state as module-level fields and constants, and loads the startup
' configuration that fills them. LeerInicio reads an INI file under RutaLocal, splits it into
' company blocks, picks the preferred block and passes its fields to AsignarDatos, which sets the
' server, database name, folders and credentials. ReinicioEmpresa then uses that state. It checks
' the database version and loads setup values, ending the program if either fails. It then
' refreshes the main form, checks folder permissions, prepares a fiscal printer when one is
' configured and resets per-shift user data. Most other fields are shared flags and StringBuilders
' filled elsewhere in the program.
Imports TfhkaNet.IF.VE
Imports System.Text


Partial Module ModMain
    Friend Const SoftName As String = "Sistemas DordaBex - Selvitix "
    Friend Const MyOwnCode As String = "0"
    Friend Const MyDBersion As Int16 = 241
    Friend Const MyDBersionLastUpdate As Int16 = 217
    Friend Const Publicity As String = " Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.proveedor.example"
    Friend Const nUnlookey As String = "UNLOCK_KEY_PLACEHOLDER"
    Friend Const lomasnuevo As String = "http://www.proveedor.example/ve/productos/selvitix_/last_modified11.html"

    Friend Const DateDefault As String = "1999-01-01"
    Friend Const Tidentifica As String = "Empresa"
    Friend Const TnFold As String = "Base"
    Friend Const TnDaBas As String = "DORDABEX_DBASE"
    Friend Const TnExplico As String = "\Sistemas DordaBex\Selvitix\"
    Friend Const Tnfileinfo As String = "Center\eLoad.ini"
    ''' <summary>
    ''' True when the selected company's TYPE field is 2, and ReinicioEmpresa then reports a remote
    ''' server connection. It is forced to False when LdemoX is 2.
    ''' </summary>
    Friend WhereIam As Boolean
    Friend Const dataBback As String = "1.sql"
    Friend Ltrue As Boolean
    ''' <summary>
    ''' A value of 2 forces a local server in AsignarDatos and turns on the touch menu in
    ''' ReinicioEmpresa. Other values take the normal path.
    ''' </summary>
    Friend LdemoX As Byte


    Friend Const Nmayor As String = "1"    'Versión Avanzada, etc.
    Friend Const Nminor As String = "1"    'Alguna característica nueva en la programación
    Friend Const Nmrev As String = "35"   'Alguna revisión (Bug)
    Friend Const Nmdate As String = "06OC25"                'Colocar la fecha de la nueva vez que sean cambios revisión~

    ''' <summary>
    ''' Built from the three parts above, giving 1.1.35. It is shown on the LCD display and in the
    ''' window title in developer mode.
    ''' </summary>
    Friend Const localVert As String = Nmayor & "." & Nminor & "." & Nmrev

    Friend SoyFacturadorPOSCaja As Byte = 1
    Friend LoclAllSystesms As Boolean = False
    Friend SopDeclneNot As Boolean = False
    Friend Ser_localHost As String = "localhost"
    ''' <summary>
    ''' This default user and the password below are replaced by AsignarDatos only when the INI
    ''' supplies both UDBMN and PSDBM as non-empty values.
    ''' </summary>
    Friend UserDordaBexRoot As String = "root_admin"
    Friend PassDordaBexRoot As String = "DB_PASSWORD_PLACEHOLDER"
    ''' <summary>
    ''' These are shared StringBuilders, not strings. Callers reset them with Length = 0 and then
    ''' Append, so every holder of the reference sees the new text.
    ''' </summary>
    Friend RutaMain, RoutInCloud, RutaLocal, RutaBackup, RutaMysqlS As New StringBuilder
    Friend Suc_localHost, Suc_Global, Suc_RGlobaL As New StringBuilder
    ''' <summary>
    ''' AsignarDatos replaces this with Base, then the PATH5 value, then a backslash. For example,
    ''' PATH5=3 gives Base3\.
    ''' </summary>
    Friend EmpFolder As String = "Base\"
    ''' <summary>
    ''' AsignarDatos rebuilds this as the DBASE value followed by the PATH4 value. For example,
    ''' DBASE=X with PATH4=2 gives X2.
    ''' </summary>
    Friend DBGlobal As String = "DORDABEX_DBASE"
    ''' <summary>
    ''' True when the TASK field is greater than zero. ReinicioEmpresa then stores the Windows user
    ''' name in UsuarioWin instead of an empty string.
    ''' </summary>
    Friend NroInstancias As Boolean = False
    Friend ModoDeveloper As Boolean = False
    Friend YoSoy As String = ""
    Friend UsuarioWin As String = ""
    Friend UsuarioEnMemoriaTemporal As String = ""
    Friend OperadorDiariodeTurno As String = ""
    Friend EstacionDiarioTurno As String = ""
    Friend TipTon As Boolean = False
    ''' <summary>
    ''' Declared with upper bound 10, so each of these two arrays has 11 slots, indexed 0 to 10.
    ''' </summary>
    Friend TasaCambiosID(10) As Integer
    Friend TasaCambiosValor(10) As Double

    'Declaro Objetos               '---------------------------
    Friend Impr_thfka As New Tfhka
    ''' <summary>
    ''' Stays Nothing until a port is assigned elsewhere, so it must be checked before use.
    ''' </summary>
    Friend PuertoFiscalPrinter As IO.Ports.SerialPort = Nothing
    Friend Dfiscal As New DFiscalCOM.DFiscalCOMClass
    Friend DTPDfiscal As New DTPDFiscalCOM.DTPDFiscalCOMClass
    'Declaro Variables Globales de Grabaciones --------------------------

    Friend NdataPrintIPFollow, SerialMaquinaN, Pfdate, pftime, Hoyes, AhoraEs As New StringBuilder
    Friend PFpuerto, GavPuerto, GavTipo, DisPuerto, DisTipo, HuellasTipo As New StringBuilder
    Friend GarantiaCampo As New StringBuilder
    Friend CodigoCountryMain As Integer = 862
    Friend BalPuerto, BalTipo As New StringBuilder
    Friend Answer_bal As New StringBuilder

    'Opciones desglose Bal
    Friend DesgloseMainSer_bal, DesgloseMainDatabase_bal, DesgloseMainPassRoot_bal As New StringBuilder
    'para dentro de Billar
    Friend Const Tasaiva1Const As Double = 16  'reg 17 tbparam
    Friend Const Tasaiva2Const As Double = 8 'reg 8
    Friend Const Tasaiva3Const As Double = 31  'reg 8

    ''' <summary>
    ''' Set by ReinicioEmpresa to True when ImpFact begins with the 16-character text Impresora
    ''' Fiscal.
    ''' </summary>
    Friend Pfiscal As Boolean
    Friend PFNerror As Boolean
    Friend lAZz As String
    Friend Soy_Sucursal As Boolean

    '1= Activado, 2=Desactivado
    'visualizacion 
    Friend ImpFact, ImpOrde, ImpGuia, ImpGuiaTr, ImpPedi, ImpPres, ImpNpre, ImpReci, ImpOrdenServicio, ImpFactAlternative As New StringBuilder
    Friend tipoFactAlternative, PFpuertoAlterno, NdataPrintIPFollowAlterna, LTipoFactuRemoto, Limpreremota, ParamEmailSends As New StringBuilder
    Friend tipoFact, tipoOrde, tipoguia, tipoguiaTr, tipoPedi As New StringBuilder
    Friend tipoRemo, tipoRecibo As New StringBuilder
    Friend TipoOrdenServicio As New StringBuilder
    Friend TipoOrdenCompra As New StringBuilder

    Friend CharacterSeparadorBalQr As String = ""

    Friend RutaPlusFromFilesCSV As New StringBuilder
    Friend NombreEmpresa, RifEmpresa, DirEmpresa, TelEmpresa As New StringBuilder
    Friend mensajeOtro, MensajeEnFacturayNotas, MensajePre, MensajeGuiaDespacho, Fantasia As New StringBuilder
    Friend MensajeInAlldocsFiscales, MensajeINAlldocs, FisMsgDynamic, FraudeRif As New StringBuilder
    Friend IDpais, IVApais, NombrePais, MoneSimb As New StringBuilder
    Friend DocSTR, ClienteSTR, PalabraBase As New StringBuilder
    Friend Mone, Monex1, Monex2, Monex3, Monex4, Monex5 As New StringBuilder

    Friend Fis1, Fis2, Fis3, Fis4, Fis5, Fis6, Fis7, Fis8 As Boolean


    Friend SIcodigobarra As Boolean
    Friend SItipCodBar As Integer
    'codigo de barras
    Friend hCodiBool As Boolean 'Para Cerrar full
    Friend codiDesde, CodiHasta, PesoDesde, PesoHasta As Short
    Friend CodPartfis As Short
    'codigo de barras
    Friend hCodiBoolQR As Boolean 'Para Cerrar full
    Friend codiDesdeQR, CodiHastaQR, PesoDesdeQR, PesoHastaQR As Short

    Friend Hbaldesglose As Boolean

    Friend NroCopiasGuia, NcopiasRemote As Int32
    '2020
    Friend NroCopiasTraslado As Int32
    'Editar empresa
    Friend NcopiasFacturasAlterna As Integer

    Friend lremotaBool As Boolean

    Friend Ncopias1 As Integer 'numero de copias facturas normales
    Friend Ncopias2 As Integer 'NO FISCAL

    Friend SiPlainTextVP As Int32
    'Llaves De Parametros Visualizars VerySee  para que se visualize en el software 
    'nuevos reg 8 de Param
    Friend TipMone1, TipMone2, TipMone3, TipMone4, TipMone5 As Short
    Friend IlimiteCredit As Short
    Friend HValorcheckBalB As Short  '0=Venta Pond, 1= Precio Uni
    Friend HValorcheckBalC As Short  '0= Venta Pond, 1= Precio Uni
    Friend Vmonexa1, Vmonexa2, Vmonexa3, Vmonexa4, Vmonexa5 As Double
    Friend Vmonexb1, Vmonexb2, Vmonexb3, Vmonexb4, Vmonexb5 As Double
    Friend VMaxsaldo1, VMaxsaldo2 As Double


    Friend MyCodeCountry As Short  'Codigo Del Pais en PDV Table Country
    Friend MyContribuyentE As Short
    Friend IsContribuyente, IsAgenteRetIva As Boolean

    'nuevos reg 17 de Param
    Friend Iva1, Iva2, Iva3 As Double  'iva 1 es el lomas importante
    Friend Max_des As Double
    Friend MeRetienenIVA As Double

    Friend MaximoMontSorteo As Double

    'nuevos reg 20 de Param SeNiat
    Friend Unidadtributaria As Double
    'nuevos reg 18 de Param
    Friend MdescU As Boolean
    Friend YesIva As Boolean
    'nuevosnuevo reg 21 Param Encriptado para correos
    Friend YesF7 As Boolean '= Param21 Si está Encriptador
    Friend PredBs2 As Boolean
    Friend SerObl, SerIn As Boolean
    Friend EnvMail, EnvMail1, EnvMail2 As Boolean
    Friend Max_ReC As Boolean
    Friend OtraMonedaFac As Boolean


    Friend Serfact As Boolean
    Friend PREPARAsERIAL As Boolean
    Friend prohibirfact As Boolean
    Friend GuiaObli As Boolean
    Friend exigecontrolN As Boolean
    Friend trcuenta As Boolean

    Friend impfindia As Boolean

    Friend VporPlanes As Boolean
    Friend StartEmpresa As Boolean
    Friend exigeClienteVentas As Boolean
    Friend SinImp As Boolean

    Friend ventasEnPerdida As Boolean
    Friend DesactivarCTRS As Boolean
    Friend claveendday As Boolean
    Friend claveBeginDay As Boolean
    Friend yessavepedid As Boolean
    Friend SiNoF4ventas As Boolean
    Friend YesCupon As Boolean
    Friend SiNoF2Ventas As Boolean
    Friend VxConsigna As Boolean
    Friend UsingDigInvoice As Boolean
    Friend lockerrorinventa As Boolean
    Friend ParkCrlMdl As Boolean
    Friend KeepPortFPOpen As Boolean
    Friend NotAliniciar As Boolean
    Friend PermiteNTE As Boolean
    Friend SiDifPriceXCaja As Boolean
    Friend ManejaLicores As Boolean
    Friend TiendaVirtualYes As Boolean
    Friend ClaveAplicarCompra As Boolean
    Friend AplicarCompraalFinalizar As Boolean
    Friend LotesInSeccExpired As Boolean
    Friend SiTasaCambioxprod As Boolean
    Friend KeyToFactaCredit As Boolean
    Friend VenderSinExiste As Boolean
    Friend SiDctoGlobalSobreDcTOUni As Boolean

    Friend PermitirMenuTactil As Boolean
    Friend HcheckBalB, HcheckBalC As Boolean
    Friend KeyVueltoCambio As Boolean
    Friend ExigeQtyPiezas As Boolean
    Friend PermiteSMS As Boolean
    Friend ExigirRefrenciaINDocs As Boolean
    Friend exigeVendedorAntesItems As Boolean
    Friend NoCodeRepite As Boolean
    Friend PvpEnOtraMOneda As Boolean

    Friend ModVpos As Integer
    Friend ModBpaid As Integer
    Friend SorteoPromo As Integer
    Friend MOdAduana As Integer

    Friend DecTot, maximodia_afact, SobreGiroMax, nMaxdocsaCrdit As Short
    Friend DevItemsYes As Short
    Friend SucurYes As Short
    Friend FilialEYes As Short
    Friend CuentasEnDivisasShort As Short
    Friend ApartadosEnDivisasShort As Short
    Friend eDec As Boolean
    Friend LovenDen As Boolean

    Friend NFacturaGeneral, NCreditoGeneral As String
    Friend NHojaSeriales, NGuiaDespacho, NNotadeEntrega As String
    Friend NDebitogeneral, NControlft, NreciboX As String
    Friend SerieNroUniqueA, SerieNroUniqueB As String




    Friend NBackTimeComp As Byte = 17
    Friend NBackYesHere1 As Boolean = True
    Friend NBackFullYesHere1 As Boolean = True
    Friend CodigoEmpresaX As Integer = 0
    Friend NMerchantParam As New StringBuilder
    'Para el Codigo de Moneda Internacional ISO 4217
    Friend Ndatamerchant As New StringBuilder
    Friend continuar As Boolean = False
    'Color De Tema Mundial
    Friend MyColorDordaBex As Color = Color.SteelBlue

    Private AquiCopiasParam As New StringBuilder

    Friend DFactureAnswerSTR As New StringBuilder

    Friend ModoRobot As Byte = 0
    Friend NombreEquipoDEfaultLocal As String = ""

    ''' <summary>
    ''' Returns False only when the INI file is missing or cannot be read. A file with no usable
    ''' company block still returns True but leaves the current shared values untouched.
    ''' </summary>
    Friend Function LeerInicio() As Boolean
        Dim archivoIni As String = RutaLocal.ToString & Tnfileinfo
        If Not My.Computer.FileSystem.FileExists(archivoIni) Then
            Return False
        Else
            Dim contenido As New StringBuilder
            contenido.Length = 0
            Dim empresas() As String
            Dim p, preferida As Integer
            Dim cripto As Correo
            Dim relleno As String
            Dim campos() As String
            Dim linea As String
            Try
                ' File number 1 is fixed here, so no other code may hold file 1 open while this
                ' runs. The Catch closes it before returning False.
                FileOpen(1, archivoIni, OpenMode.Input)
                Do While Not EOF(1)
                    linea = Trim(LineInput(1))
                    ' Lines starting with // are treated as comments and skipped, and blank lines
                    ' are skipped too.
                    If Left(linea, 2) <> "//" Then
                        If linea <> "" Then
                            ' The block terminator is kept as it is, with no separator, so later
                            ' it splits the text into one piece per company.
                            If linea = "[/EMP]" Then
                                contenido.Append(linea)
                            Else
                                ' Every other line loses its first character and gets the /~/
                                ' separator. For example, a line xNAME=Shop becomes NAME=Shop/~/.
                                contenido.Append(Mid(linea, 2) & "/~/")
                            End If
                        End If
                    End If
                Loop
                FileClose(1)
            Catch ex As Exception
                FileClose(1)
                Return False
            End Try
            ' Text after the last [/EMP] becomes a final element, and the loop below skips it by
            ' stopping at UBound - 1.
            empresas = Split(Trim(contenido.ToString), "[/EMP]")
            preferida = 0
            For p = 0 To UBound(empresas) - 1
                If Trim(empresas(p)) <> "" Then
                    Dim datos() As String = Split(empresas(p), "/~/")
                    ' A block is considered only if it has at least 15 pieces, and PREF sits at
                    ' index 9. When several blocks have PREF=1 the last one wins, and when none
                    ' does, block 0 is used.
                    If UBound(datos) > 13 Then
                        If Val(Replace(datos(9), "PREF=", "")) = 1 Then preferida = p
                    End If
                End If
            Next
            cripto = New Correo
            ' The two extra separators add two empty pieces. A block of 14 fields plus its
            ' trailing empty piece grows from 15 to 17 pieces (UBound 16). That passes the check
            ' below, and indexes 14 to 16 come out empty.
            relleno = "/~//~/"
            campos = Split(empresas(preferida) & relleno, "/~/")
            If UBound(campos) > 15 Then
                ' Each field is read by its position, not by its key; Replace only strips the key
                ' prefix. Index 0 is not used. The values at indexes 5, 14 and 15 are decrypted
                ' with Correo before they are passed on.
                AsignarDatos(Replace(campos(1), "NAME=", ""), Replace(campos(3), "SERVER=", ""), Replace(campos(4), "DBASE=", ""), Replace(campos(10), "PATH4=", ""), cripto.DesEncriptarCadena(Replace(campos(5), "PASSDB=", "")), Replace(campos(6), "PATH1=", ""), Replace(campos(11), "PATH5=", ""), Replace(campos(7), "PATH2=", ""), Replace(campos(8), "PATH3=", ""), Replace(campos(12), "PATH6=", ""), CShort(Val(Replace(campos(13), "TASK=", ""))), CShort(Val(Replace(campos(2), "TYPE=", ""))), cripto.DesEncriptarCadena(Replace(campos(14), "UDBMN=", "")), cripto.DesEncriptarCadena(Replace(campos(15), "PSDBM=", "")), Replace(campos(16), "PDFRE=", ""))
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Copies one company block into the shared fields. The LdemoX = 2 override runs last, so it
    ''' wins over whatever the TYPE and TASK values set.
    ''' </summary>
    Private Sub AsignarDatos(Nfantasi1 As String, Nserver1 As String, Ndb1 As String, Nnumdb1 As String, Npass1 As String, NrMain As String, NrmainFolerNUm As String, Nrbackup1 As String, Nrmsyql1 As String, Nrcloudd1 As String, Nmtask1 As Short, Nwhereser1 As Short, Nusermain As String, NpassMain As String, Nfreenow As String)
        Fantasia.Length = 0
        Fantasia.Append(Nfantasi1)
        Ser_localHost = Nserver1
        DBGlobal = Ndb1 & Nnumdb1
        RutaMain.Length = 0
        RutaMain.Append(NrMain)
        RutaBackup.Length = 0
        RutaBackup.Append(Nrbackup1)
        RutaMysqlS.Length = 0
        RutaMysqlS.Append(Nrmsyql1)
        RoutInCloud.Length = 0
        RoutInCloud.Append(Nrcloudd1)
        EmpFolder = TnFold & NrmainFolerNUm & "\"
        NroInstancias = False
        If Nmtask1 > 0 Then NroInstancias = True
        If Nwhereser1 = 2 Then
            WhereIam = True
        Else
            WhereIam = False
        End If
        ' Paths are stored with a trailing backslash so later code can append file names to them.
        ' An empty RoutInCloud stays empty instead of becoming a lone backslash.
        If Right(RutaMain.ToString, 1) <> "\" Then RutaMain.Append("\")
        If Right(RutaBackup.ToString, 1) <> "\" Then RutaBackup.Append("\")
        If Right(RutaMysqlS.ToString, 1) <> "\" Then RutaMysqlS.Append("\")
        If RoutInCloud.ToString <> "" And Right(RoutInCloud.ToString, 1) <> "\" Then RoutInCloud.Append("\")
        ' Both values must be present. If only one is given, the compiled-in user and password
        ' both stay in effect.
        If Nusermain <> "" And NpassMain <> "" Then
            UserDordaBexRoot = Nusermain
            PassDordaBexRoot = NpassMain
        End If
        If LdemoX = 2 Then
            Ser_localHost = "LOCALHOST"
            WhereIam = False
            NroInstancias = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads the current company. If the database version check or the setup load fails, End
    ''' stops the whole process before any form is changed.
    ''' </summary>
    Friend Sub ReinicioEmpresa()
        If VerificarVerDB() Then
            If CargarSetupValues() Then
                Conf_Local_OPEN()
            Else
                End
            End If
        Else
            End
        End If
        My.Forms.Main.UpdateHeres()
        My.Forms.Main.Panel1.BackColor = MyColorDordaBex
        My.Forms.Main.MainMenu1.BackColor = MyColorDordaBex
        MyFondoImagen()
        DisplayLCD(" Ver. " & localVert, SoftName)
        ' Only when the MySQL path ends in \MySQL\ (the last 7 characters) is the part returned by
        ' ApropiateMysqlVersions appended to it.
        If Right(RutaMysqlS.ToString, 7) = "\MySQL\" Then RutaMysqlS.Append(ApropiateMysqlVersions(RutaMysqlS.ToString))
        HideLMenus(False)
        ' If the folder checks fail, DeteneryBloquear(True) locks the program and VerificarModulos
        ' is skipped.
        If VerificarPermisosdeRutasyRed() Then
            DeteneryBloquear(False)
            VerificarModulos()
        Else
            DeteneryBloquear(True)
        End If
        ' A match starts the fiscal printer with the full ImpFact text. Any other value clears
        ' Pfiscal, so a reload never keeps the previous company's printer flag.
        If Left(ImpFact.ToString, 16) = "Impresora Fiscal" Then
            Dim fiscal As New Fiscales
            fiscal.Set_IniciaPF(ImpFact.ToString)
            Pfiscal = True
        Else
            Pfiscal = False
        End If
        ' When LdemoX is 2, the touch menu and limited menus are turned on, and both the
        ' remote-server message and Cobremos are skipped.
        If LdemoX = 2 Then
            PermitirMenuTactil = True
            LimitedLMenus(False)
        Else
            If WhereIam Then MsgBox("¡Conectado Satisfactoriamente con Servidor Remoto!", MsgBoxStyle.Information, "Servidor: " & Ser_localHost)
            Cobremos()
        End If
        ' The shift operator, station and temporary user are cleared on every reload, so values
        ' from the previous company do not carry over.
        OperadorDiariodeTurno = ""
        EstacionDiarioTurno = ""
        UsuarioEnMemoriaTemporal = ""
        If NroInstancias Then
            UsuarioWin = Environment.UserName.ToString
        Else
            UsuarioWin = ""
        End If
        TipTon = False
        Dim paramD3 As New ParamOnlyDordaBex
        ' The menu caption depends on the result of YesIniciarParamDataD3All for the company RIF.
        If paramD3.YesIniciarParamDataD3All(RifEmpresa.ToString, True) Then
            My.Forms.Main.mnuactivarSofware.Text = "Acerca de.."
        Else
            My.Forms.Main.mnuactivarSofware.Text = "Activar Programa"
        End If
        My.Forms.Main.Tlmain.Visible = False
        My.Forms.Main.Tlmain.BackColor = MyColorDordaBex
        ' The touch toolbar is hidden first and shown only when PermitirMenuTactil is True, either
        ' because it was already set or because the LdemoX = 2 branch above set it.
        If PermitirMenuTactil Then My.Forms.Main.Tlmain.Visible = True
        ElprotoMilaloncito()
        SetMsgMainTitle()
        My.Forms.Main.IniciaFlagData()
        If ModoDeveloper Then
            MsgBox("¡Modo Desarrollador Activado!", MsgBoxStyle.Exclamation, "Programa en Modo de Pruebas")
            My.Forms.Main.Text = SoftName & " Ver.  " & localVert & "  Modo Desarrollador Activado  "
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure: the main folder must exist, the
    ''' program must have administrative rights, and the main folder must allow reading and writing.
    ''' Missing administrative rights ends the process instead of returning a value.
    ''' </summary>
    Friend Function VerificarPermisosdeRutasyRed() As Boolean
        If Not My.Computer.FileSystem.DirectoryExists(RutaMain.ToString) Then
            MsgBox("¡La Ruta principal del programa es incorrecta o No Existe!" & vbCrLf & RutaMain.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal, "Ruta del programa Incorrecta")
            Return False
        ElseIf Not Working_Local() Then
            MsgBox("¡No hay Privilegios administrativos en este Equipo!" & vbCrLf & "¡Debe ejecutar este programa como Administrador!", MsgBoxStyle.OkOnly)
            End
            Return False
        ElseIf Not Working_StNetworks(RutaMain.ToString) Then
            MsgBox("¡No tiene permisos de Lectura y Escritura en la Ruta Principal Especificada!" & vbCrLf & "¡Verifique los permisos de Archivos Compartidos en el Servidor¡", MsgBoxStyle.Exclamation, "Permiso denegado de Escritura")
            Return False
        Else
            Return True
        End If
    End Function
End Module
