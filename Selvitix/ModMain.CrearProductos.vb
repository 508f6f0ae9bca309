Imports System
Imports System.Data
Imports MySql.Data.MySqlClient
Imports zxing
Imports DTPDFiscalCOM
Imports VmaxComVe
Imports System.Reflection
Imports DPFPShrNET
Imports System.Text
Imports System.Web.Script.Serialization

Partial Module ModMain

    Friend Function ElTipo_Contribuyente(ByVal lup As Int16, ByVal Midpais As Integer) As String

        ' Only four country codes have their own label lists. Any other code, 0 included, falls to
        ' the last branch, which repeats the six labels of code 862. A taxpayer type outside a
        ' country's list gives "", e.g. lup 2 with country 214.
        If Midpais = 32 Then
            If lup = 0 Then
                Return "REGIMEN GENERAL (RESPONSABLE INSCRIPTO)"
            ElseIf lup = 1 Then
                Return "REGIMEN SIMPLIFICADO (MONOTRIBUTISTA)"
            Else
                Return ""
            End If
        ElseIf Midpais = 170 Then
            If lup = 0 Then
                Return "REGIMEN COMUN"
            ElseIf lup = 1 Then
                Return "REGIMEN SIMPLIFICADO"
            Else
                Return ""
            End If
        ElseIf Midpais = 862 Then
            If lup = 0 Then
                Return "CONTRIBUYENTE ORDINARIO"
            ElseIf lup = 1 Then
                Return "CONTRIBUYENTE FORMAL"
            ElseIf lup = 2 Then
                Return "CONTRIBUYENTE NO SUJETO"
            ElseIf lup = 3 Then
                Return "CONTRIBUYENTE ORDINARIO Y AGT. DE RETENCION"
            ElseIf lup = 4 Then
                Return "CONTRIBUYENTE FORMAL Y AGT. DE RETENCION"
            ElseIf lup = 5 Then
                Return "CONTRIBUYENTE NO SUJETO Y AGT. DE RETENCION"
            Else
                Return ""
            End If
        ElseIf Midpais = 214 Then
            If lup = 0 Then
                Return "FISCAL"
            ElseIf lup = 1 Then
                Return "NO FISCAL"
            Else
                Return ""
            End If
        Else
            If lup = 0 Then
                Return "CONTRIBUYENTE ORDINARIO"
            ElseIf lup = 1 Then
                Return "CONTRIBUYENTE FORMAL"
            ElseIf lup = 2 Then
                Return "CONTRIBUYENTE NO SUJETO"
            ElseIf lup = 3 Then
                Return "CONTRIBUYENTE ORDINARIO Y AGT. DE RETENCION"
            ElseIf lup = 4 Then
                Return "CONTRIBUYENTE FORMAL Y AGT. DE RETENCION"
            ElseIf lup = 5 Then
                Return "CONTRIBUYENTE NO SUJETO Y AGT. DE RETENCION"
            Else
                Return ""
            End If
        End If

    End Function

    Friend Sub ElprotoMilaloncito()
        ' The call below runs only when a network connection is reported; without one nothing
        ' happens and nothing is reported.
        Dim ConConection As Boolean = My.Computer.Network.IsAvailable

        If ConConection = True Then
            ' Any failure of the call is swallowed, so the caller can't tell whether it ran.
            Try
                Dim Manso As New ParamOnlyDordaBex
                Manso.YesIniciarParamDataD3All(RifEmpresa.ToString, False)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the id of an idle order: status 0, total 0, type 0 and a date other than the cash
    ''' date shown on the main window. Returns 0 when there is none, when it already has a payment,
    ''' or when the connection or query fails.
    ''' </summary>
    Friend Function BuscarEnPedidosOciosos() As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        MyData = New DataTable()
        MyCommand.Connection = CoN

        ' The cash date is converted with FechaFormatedYMD before it is compared with jfecha. So
        ' an idle order from today is never offered, only one left over from another day.
        Dim parametro As String = " where jstatus=0 and jtotal=0 and jtipo=0 and jfecha<>'" & FechaFormatedYMD(Main.LblFecaja.Text) & "'"

        MyCommand.CommandText = "select jid from listadopedidos" & parametro
        MyAdapter.SelectCommand = MyCommand
        Dim Zjid As Integer = 0
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' Only the first row is used, and no ORDER BY is given. With idle orders 7 and 9
                ' the id taken is whichever the server returns first; the other waits for a later
                ' call.
                Zjid = CInt(Microsoft.VisualBasic.Val(MyData.Rows(0).Item("jid").ToString))
            End If
            ' The shared connection is closed before the payment check. When no row matched, that
            ' check still runs with id 0, and the result stays 0 either way.
            CN_Close(CoN)
            ' An order that already has a payment recorded is not offered for reuse, so the caller
            ' gets 0 rather than that order's id.
            If VerificarSiexisteMediodePagoPrevio(Zjid, 0) = True Then
                Zjid = 0
            End If
            Return Zjid
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Counts the saved orders of type 0 that are not in use and have a total above 0. Despite the
    ''' variable name, the result is a count of rows, not an id; 0 also means the connection or
    ''' query failed.
    ''' </summary>
    Friend Function BuscarPedidosConProductos() As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        MyData = New DataTable()
        MyCommand.Connection = CoN

        Dim parametro As String = " where jstatus=0 and jtipo=0 and jtotal>0"

        MyCommand.CommandText = "select jid from listadopedidos " & parametro & ""
        MyAdapter.SelectCommand = MyCommand
        Dim Zjid As Integer = 0
        Try
            MyAdapter.Fill(MyData)
            Zjid = MyData.Rows.Count
            CN_Close(CoN)
            Return Zjid
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Rewrites every header field of one order in listadopedidos, found by jid, and returns what
    ''' CrearVarios reports for the statement. jtransporte is stored in jvacio1 and jmonedastr in
    ''' jvacio2.
    ''' </summary>
    Public Function ActualizarPedidosTodos(ByVal jid As Integer, ByVal loestatus As Integer, ByVal jfecha As String, ByVal jtotal As Double, ByVal jequipo As String, ByVal jidcliente As Integer, ByVal jrif1 As String,
                                           ByVal jncliente As String, ByVal jdireccion As String, ByVal jtelefono As String, ByVal jmensaje As String, ByVal jvendeid As Integer, ByVal jdesc As Double,
                                           ByVal jrec As Double, ByVal jvacio As String, ByVal jtransporte As String, ByVal jmonedastr As String, ByVal jvacio3 As String,
                                           ByVal jmail As String, ByVal jplace1 As String, ByVal jplace2 As String, ByVal jplace3 As String, ByVal juscountry As Integer) As Boolean

        ' The statement is built as text. Single quotes are removed from the text fields, and each
        ' is cut to its own length (22, 70, 150, 200 or 120 characters). Amounts go through
        ' PrepararMontosDBLparaDB, and the date is converted to year-month-day first.
        If CrearVarios("UPDATE listadopedidos SET jfecha='" & FechaFormatedYMD(jfecha) & "',jtotal=" & PrepararMontosDBLparaDB(jtotal) & ",jequipo='" & Microsoft.VisualBasic.Left(jequipo.ToUpper, 70) & "',jstatus=" & loestatus & ",jidcliente=" & jidcliente & ",jrif1='" & Microsoft.VisualBasic.Strings.Left(Replace(jrif1, "'", ""), 22) & "',jncliente='" & Microsoft.VisualBasic.Strings.Left(Replace(jncliente, "'", ""), 150) & "',jdireccion='" & Microsoft.VisualBasic.Strings.Left(Replace(jdireccion, "'", ""), 200) & "',jtelefono='" & Microsoft.VisualBasic.Strings.Left(Replace(jtelefono, "'", ""), 120) & "',jmensaje='" & Microsoft.VisualBasic.Strings.Left(Replace(jmensaje, "'", ""), 200) & "',jvendeid=" & jvendeid & ",jdesc=" & PrepararMontosDBLparaDB(jdesc) & ",jrec=" & PrepararMontosDBLparaDB(jrec) & ",jvacio='" & Microsoft.VisualBasic.Strings.Left(Replace(jvacio, "'", ""), 22) & "',jvacio1='" & Microsoft.VisualBasic.Strings.Left(Replace(jtransporte, "'", ""), 70) & "',jvacio2='" & Microsoft.VisualBasic.Strings.Left(Replace(jmonedastr, "'", ""), 30) & "',jvacio3='" & Microsoft.VisualBasic.Strings.Left(Replace(jvacio3, "'", ""), 30) & "',jmail='" & Microsoft.VisualBasic.Strings.Left(Replace(jmail, "'", ""), 70) & "',jplace1='" & Microsoft.VisualBasic.Strings.Left(Replace(jplace1, "'", ""), 70) & "',jplace2='" & Microsoft.VisualBasic.Strings.Left(Replace(jplace2, "'", ""), 70) & "',jplace3='" & Microsoft.VisualBasic.Strings.Left(Replace(jplace3, "'", ""), 70) & "',juscountry=" & juscountry & " where jid=" & jid & "", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only 1 reads as "EN USO"; every other status, 0 included, reads as "GUARDADO".
    ''' </summary>
    Friend Function DevStatusPedidoSTR(ByVal ilo As Int16) As String
        If ilo = 1 Then
            Return "EN USO"
        Else
            Return "GUARDADO"
        End If
    End Function
    ''' <summary>
    ''' Only 1 reads as "NTE"; every other type reads as "PED". So the type-0 orders the two
    ''' searches above look for are shown as "PED".
    ''' </summary>
    Friend Function DevTipoPedidoSTR(ByVal ilo As Int16) As String
        If ilo = 1 Then
            Return "NTE"
        Else
            Return "PED"
        End If
    End Function

    ''' <summary>
    ''' Builds the INSERT for one product in productos. With ilugar 0 it runs the statement and
    ''' returns 1 on success, 0 on failure. With any other ilugar it only leaves the statement text
    ''' in AquiCopiasParam and returns 1.
    ''' </summary>
    Friend Function CrearProductoNuevo(ByVal ilugar As Single, ByVal pcode As String,
                                       ByVal preferencia As String, ByVal pdescribe As String,
                                       ByVal pdepaid As Integer, ByVal pdepartamento As String,
                                       ByVal plinid As Integer, ByVal psublinea As String,
                                       ByVal plinIdA As Integer, ByVal psublineaA As String,
                                       ByVal pmarid As Integer, ByVal pmarca As String,
                                       ByVal pproid As Integer, ByVal pproveedor As String,
                                       ByVal pgarantia As String,
                                       ByVal pextras As String, ByVal pcosto As Double,
                                       ByVal pcostoreal As Double, ByVal pgastos As Double,
                                       ByVal pdesc1 As Double, ByVal phistoric As Double,
                                       ByVal pventa1 As Double, ByVal pporc1 As Double, ByVal pventa2 As Double, ByVal pporc2 As Double, ByVal pventa3 As Double, ByVal pporc3 As Double,
                                       ByVal pventa4 As Double, ByVal pporc4 As Double, ByVal pventa5 As Double, ByVal pporc5 As Double,
                                       ByVal pempaque As Double, ByVal pmaxp2 As Double, ByVal pmaxp3 As Double,
                                       ByVal pmedida As String, ByVal pmedempaque As String, ByVal lpiva As Integer, ByVal pserialchk As Integer, ByVal pden As Integer,
                                       ByVal pexiste As Double, ByVal pd1 As Double, ByVal pd2 As Double, ByVal pd3 As Double, ByVal pd4 As Double,
                                       ByVal pd5 As Double, ByVal pdeposito6 As Double, ByVal pdeposito7 As Double, ByVal pdeposito8 As Double, ByVal pdeposito9 As Double, ByVal pdeposito10 As Double, ByVal pubicaplace As String, ByVal pcomprometido As Double, ByVal pproduce As Double, ByVal papartado As Double,
                                       ByVal pcostoxuniini As Double, ByVal pInvInicialEx As Double, ByVal pCostoInvIniBs As Double, ByVal pentradasx As Double,
                                       ByVal ptotalentradas As Double, ByVal psalidasx As Double, ByVal ptotalsalidas As Double,
                                       ByVal pajustadox As Double, ByVal ptotalajustado As Double, ByVal ptrasladoenviado As Double, ByVal ptrasladorecibido As Double,
                                       ByVal pproducido As Double, ByVal ptotalproducido As Double, ByVal pinproduce As Double, ByVal ptotinproduce As Double,
                                       ByVal psucursal As Double, ByVal Pagotado As Double, ByVal pcostosalen As Double, ByVal phoy As Double, ByVal ptotalhoy As Double,
                                       ByVal pehoy As Double, ByVal petotalhoy As Double, ByVal pobservacion As String, ByVal Prestinge As Integer, ByVal Prestinmax As Integer,
                                       ByVal pdescuenta As Double, ByVal pcomision As Double, ByVal ploteis As Int16,
                                       ByVal ptallais As Int16, ByVal pcoloris As Int16, ByVal pncodigointerno As String,
                                       ByVal pnfechavence As String, ByVal pmoneydif As Int16, ByVal pcahonta As Int16,
                                       ByVal plitros As Double, ByVal pgrados As Int16, ByVal pespecie As String, ByVal plock As Int16, ByVal Ptasac As Double, ByVal pwneg As Boolean) As Integer

        ' Several arguments land in columns with other names. pd1 to pd5 fill pdeposito1 to
        ' pdeposito5, pInvInicialEx fills pinventarioinicial and pCostoInvIniBs fills
        ' pcostoinventi. phistoric fills pchistoric, pncodigointerno fills pintercode and
        ' pnfechavence fills pdatevoid. Code and description are uppercased with single quotes
        ' removed. pubicaplace loses its quotes and is cut to 20 characters; pobservacion is cut
        ' to 50 before its quotes are removed. pwneg is concatenated as True or False, which MySQL
        ' reads as 1 or 0.
        Dim ejemplo As String = "INSERT INTO productos(pcode, preferencia, pdescribe, pdepaid, pdepartamento,plinid, psublinea,plinida,psublineaa, pmarid, pmarca, pproid, pproveedor, pgarantia, pextras, pcosto, pcostoreal, pgastos, pdesc1, pventa1, pporc1, pventa2, pporc2, pventa3, pporc3, pventa4, pporc4, pventa5, pporc5, pempaque,pmaxp2,pmaxp3, pmedida, pmedempaque, piva, pserialchk, pden, pexiste, pdeposito1, pdeposito2, pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pubicaplace,pcomprometido,pproduce, papartado, pcostoxuniini, pinventarioinicial, pcostoinventi, pentradasx, ptotalentradas, psalidasx, ptotalsalidas, pajustadox, ptotalajustado, ptrasladoenviado, ptrasladorecibido, pproducido, ptotalproducido, pinproduce, ptotinproduce, pagotado, pcostosalen, phoy, ptotalhoy, pehoy, petotalhoy, pobservacion, psucursal, prestinge, prestinmax, pdescuenta, pcomision, pchistoric, ploteis, ptallais, pcoloris, pintercode, pdatevoid, pmoneydif,pcahonta,plitros,pgrados,pespecie,plock,ptasac,pwneg)" _
                                        & " VALUES('" & Replace(pcode.ToUpper, "'", "") & "','" & _
                                        Replace(preferencia, "'", "") & "','" & _
                                        Replace(pdescribe.ToUpper, "'", "") & "'," & _
                                        pdepaid & ",'" & _
                                        Replace(pdepartamento.ToUpper, "'", "") & "'," & _
                                        plinid & ",@p0," & _
                                        plinIdA & ",@p1," & _
                                        pmarid & ",'" & _
                                        Replace(pmarca, "'", "") & "'," & _
                                        pproid & ",'" & Replace(pproveedor, "'", "") & "','" & Replace(pgarantia, "'", "") & "','" & Replace(pextras, "'", "") & "'," & PrepararMontosDBLparaDB(pcosto) & "," & PrepararMontosDBLparaDB(pcostoreal) & "," & PrepararMontosDBLparaDB(pgastos) & "," & PrepararMontosDBLparaDB(pdesc1) & "," & PrepararMontosDBLparaDB(pventa1) & "," & PrepararMontosDBLparaDB(pporc1) & "," & PrepararMontosDBLparaDB(pventa2) & "," & PrepararMontosDBLparaDB(pporc2) & "," & PrepararMontosDBLparaDB(pventa3) & "," & PrepararMontosDBLparaDB(pporc3) & "," & PrepararMontosDBLparaDB(pventa4) & "," & PrepararMontosDBLparaDB(pporc4) & "," & PrepararMontosDBLparaDB(pventa5) & "," & PrepararMontosDBLparaDB(pporc5) & "," & PrepararMontosDBLparaDB(pempaque) & "," & PrepararMontosDBLparaDB(pmaxp2) & "," & PrepararMontosDBLparaDB(pmaxp3) & ",@p2,@p3," & lpiva & "," & pserialchk & "," & pden & "," & PrepararMontosDBLparaDB(pexiste) & "," & PrepararMontosDBLparaDB(pd1) & "," & PrepararMontosDBLparaDB(pd2) & "," & PrepararMontosDBLparaDB(pd3) & "," & PrepararMontosDBLparaDB(pd4) & "," & PrepararMontosDBLparaDB(pd5) & "," & PrepararMontosDBLparaDB(pdeposito6) & "," & PrepararMontosDBLparaDB(pdeposito7) & "," & PrepararMontosDBLparaDB(pdeposito8) & "," & PrepararMontosDBLparaDB(pdeposito9) & "," & PrepararMontosDBLparaDB(pdeposito10) & ",'" & Microsoft.VisualBasic.Strings.Left(Replace(pubicaplace, "'", ""), 20) & "'," & PrepararMontosDBLparaDB(pcomprometido) & "," & PrepararMontosDBLparaDB(pproduce) & "," & PrepararMontosDBLparaDB(papartado) & "," & PrepararMontosDBLparaDB(pcostoxuniini) & "," & PrepararMontosDBLparaDB(pInvInicialEx) & "," & PrepararMontosDBLparaDB(pCostoInvIniBs) & "," & PrepararMontosDBLparaDB(pentradasx) & "," & PrepararMontosDBLparaDB(ptotalentradas) & "," & PrepararMontosDBLparaDB(psalidasx) & "," & PrepararMontosDBLparaDB(ptotalsalidas) & "," & PrepararMontosDBLparaDB(pajustadox) & "," & PrepararMontosDBLparaDB(ptotalajustado) & "," & PrepararMontosDBLparaDB(ptrasladoenviado) & "," & PrepararMontosDBLparaDB(ptrasladorecibido) & "," & PrepararMontosDBLparaDB(pproducido) & "," & PrepararMontosDBLparaDB(ptotalproducido) & "," & PrepararMontosDBLparaDB(pinproduce) & "," & PrepararMontosDBLparaDB(ptotinproduce) & "," & PrepararMontosDBLparaDB(Pagotado) & "," & PrepararMontosDBLparaDB(pcostosalen) & "," & PrepararMontosDBLparaDB(phoy) & "," & PrepararMontosDBLparaDB(ptotalhoy) & "," & PrepararMontosDBLparaDB(pehoy) & "," & PrepararMontosDBLparaDB(petotalhoy) & ",'" & Microsoft.VisualBasic.Replace(Microsoft.VisualBasic.Strings.Left(pobservacion, 50), "'", "") & "'," & PrepararMontosDBLparaDB(psucursal) & "," & Prestinge & "," & Prestinmax & "," & PrepararMontosDBLparaDB(pdescuenta) & "," & PrepararMontosDBLparaDB(pcomision) & "," & PrepararMontosDBLparaDB(phistoric) & "," & ploteis & "," & ptallais & "," & pcoloris & ",@p4,@p5," & pmoneydif & "," & pcahonta & "," & PrepararMontosDBLparaDB(plitros) & "," & pgrados & ",@p6," & plock & "," & PrepararMontosDBLparaDB(Ptasac) & "," & pwneg & ")"

        ' Cleared on every call, so the buffer holds at most the statement of the latest call. It
        ' is left empty when that call executed directly.
        AquiCopiasParam.Length = 0
        If ilugar = 0 Then
            ' The values for the placeholders @p0 to @p6 are passed in this order: sublinea,
            ' sublinea A, medida, the first 5 characters of medempaque, internal code, expiry
            ' date, and the first 20 characters of especie.
            If CrearVarios(ejemplo, 1, psublinea, psublineaA, pmedida, Microsoft.VisualBasic.Left(pmedempaque, 5), pncodigointerno, pnfechavence, Microsoft.VisualBasic.Left(pespecie, 20)) = True Then
                Return 1
            Else
                Return 0
            End If
        Else
            ' Only the SQL text is stored here. It still holds the placeholders @p0 to @p6, while
            ' the values from the direct path are not kept.
            AquiCopiasParam.Append(ejemplo)
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Builds the INSERT for one service in servicios, with the same ilugar rule as products: 0
    ''' runs it now, any other value only leaves the text in AquiCopiasParam.
    ''' </summary>
    Friend Function CrearServicioNuevo(ByVal ilugar As Single, ByVal pcode As String,
                                       ByVal pdescribe As String,
                                       ByVal pdepartamento As String,
                                       ByVal pgarantia As String,
                                       ByVal pextras As String, ByVal pcosto As Double, ByVal pcostoreal As Double, ByVal pgastos As Double,
                                       ByVal pdesc1 As Double, ByVal pventa1 As Double, ByVal pporc1 As Double,
                                       ByVal pventa2 As Double, ByVal pporc2 As Double, ByVal pventa3 As Double, ByVal pporc3 As Double,
                                       ByVal pventa4 As Double, ByVal pporc4 As Double, ByVal lpiva As Integer, ByVal pdescuenta As Double,
                                       ByVal pcomision As Double, ByVal pcomiindep As Int16, ByVal pmoneydif As Int16, ByVal sterceros As Integer, ByVal sthirdcheck As Boolean, ByVal sthirdid As Integer) As Integer

        ' Several columns are fixed rather than taken from arguments. spret, sventa5, schistoric
        ' and stasac are written as 0, and smedida is always 'UNI'. sserialchk and the six sale
        ' counters also start at 0. pcomiindep is stored in semptychk, and sthirdcheck is written
        ' as True or False.
        Dim ejemplo As String = "INSERT INTO servicios(scode, sdescribe, sdepartamento,spret,sventa5, sgarantia, sextras, scosto, scostoreal, sgastos, sdesc1, sventa1, sporc1, sventa2, sporc2, sventa3, sporc3, sventa4, sporc4, smedida, siva,sserialchk, ssalidasx, stotalsalidas, shoy, stotalhoy, sehoy, setotalhoy, sdescuenta, scomision,schistoric,semptychk,smoneydif,stasac,sthirdcheck,sthirdid)" _
                                        & " VALUES('" & Replace(pcode.ToUpper, "'", "") & "','" & _
                                        Replace(pdescribe.ToUpper, "'", "") & "','" & _
                                        Replace(pdepartamento.ToUpper, "'", "") & "',0,0,'" & Replace(pgarantia, "'", "") & "','" & Replace(pextras, "'", "") & "'," & PrepararMontosDBLparaDB(pcosto) & "," & PrepararMontosDBLparaDB(pcostoreal) & "," & PrepararMontosDBLparaDB(pgastos) & "," & PrepararMontosDBLparaDB(pdesc1) & "," & PrepararMontosDBLparaDB(pventa1) & "," & PrepararMontosDBLparaDB(pporc1) & "," & PrepararMontosDBLparaDB(pventa2) & "," & PrepararMontosDBLparaDB(pporc2) & "," & PrepararMontosDBLparaDB(pventa3) & "," & PrepararMontosDBLparaDB(pporc3) & "," & PrepararMontosDBLparaDB(pventa4) & "," & PrepararMontosDBLparaDB(pporc4) & ",'UNI'," & lpiva & ",0,0,0,0,0,0,0," & PrepararMontosDBLparaDB(pdescuenta) & "," & PrepararMontosDBLparaDB(pcomision) & ",0," & pcomiindep & "," & pmoneydif & ",0," & sthirdcheck & "," & sthirdid & ")"

        AquiCopiasParam.Length = 0
        If ilugar = 0 Then
            If CrearVarios(ejemplo, 1) = True Then
                Return 1
            Else
                Return 0
            End If
        Else
            AquiCopiasParam.Append(ejemplo)
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Links an associated code (pcodeasoc) to a main code (pcodemain) in pseudoprod, along with a
    ''' quantity and two integer flags. It follows the same ilugar rule as the other creators.
    ''' </summary>
    Friend Function CrearPseudoCodigoNuevo(ByVal Ilugar As Single, ByVal Pcode As String,
                                           ByVal PcdeMain As String, ByVal PdescribeExtra As String,
                                           ByVal Pqtyby As Double, ByVal PriceUnit As Int32, ByVal PMore As Integer) As Integer

        ' Both codes are uppercased with single quotes removed. The extra description loses its
        ' quotes before being cut to 30 characters, so a 32-character text containing two quotes
        ' keeps all 30 remaining characters. The quantity is formatted by PrepararMontosDBLparaDB.
        Dim ejemplo As String = "INSERT INTO pseudoprod(pcodeasoc,pcodemain,pdescribeextra,pqtyby,priceunit,pmore) VALUES('" & Replace(Pcode.ToUpper, "'", "") & "','" & Replace(PcdeMain.ToUpper, "'", "") & "','" & Microsoft.VisualBasic.Left(Replace(PdescribeExtra.ToUpper, "'", ""), 30) & "'," & PrepararMontosDBLparaDB(Pqtyby) & "," & PriceUnit & "," & PMore & ")"

        AquiCopiasParam.Length = 0
        If Ilugar = 0 Then
            If CrearVarios(ejemplo, 1) = True Then
                Return 1
            Else
                Return 0
            End If
        Else
            AquiCopiasParam.Append(ejemplo)
            Return 1
        End If

    End Function

    ''' <summary>
    ''' Adds a line or brand entry to mlinea unless the same type and code already give a name. It
    ''' returns 1 both when the entry was created and when it already existed, and 0 only when the
    ''' INSERT fails.
    ''' </summary>
    Friend Function CrearLineasyMarcas(ByVal itiopo As Int16, ByVal lcodigo As Integer,
                                       ByVal llinea As String, ByVal lcodvinculo As Integer) As Int16

        ' The existence check goes by type and code only. An existing code with a different name
        ' is left unchanged, and the new name is discarded.
        If DevolverDepartayMarcaSTR(itiopo, lcodigo) <> "" Then
            Return 1
        End If

        ' The name loses its single quotes but is not shortened here, unlike most text fields in
        ' this file.
        Dim cmd1 As String = "INSERT INTO mlinea(ltipolinea,lcodigo,llinea,lcodigosub) VALUES(" & itiopo & "," & lcodigo & ",'" & Replace(llinea, "'", "") & "'," & lcodvinculo & ")"

        If CrearVarios(cmd1, 1) = True Then
            Return 1
        Else
            Return 0
        End If

    End Function


End Module
