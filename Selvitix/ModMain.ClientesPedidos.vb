Imports System.Data.SqlClient
Imports System
Imports MySql.Data.MySqlClient
Imports vb = Microsoft.VisualBasic
Imports System.Net.Mail
Imports System.IO.Ports
Imports System.Convert
Imports System.Text
Imports System.Drawing.Printing
Imports System.ComponentModel.DataAnnotations
Imports ZXing
Imports System.Data.SqlTypes
Imports System.Web.Mail

Partial Module ModMain
    ''' <summary>
    ''' Returns the highest lcodigo among the mlinea rows whose ltipolinea equals iSec. It returns 0
    ''' when the connection fails, when the query throws, or when no row matches, so callers cannot
    ''' tell an empty line type from a failure. Only iSec is put into the text, and it is an Int16,
    ''' so the SQL only ever receives a number there.
    ''' </summary>
    Friend Function VerificarEstabilidadNumberDeparta(iSec As Int16) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Dim Pase1 = "select max(lcodigo) as id from mlinea where ltipolinea=" & iSec & ""
        ' MyData, MyCommand and MyAdapter are module-wide objects shared with CheckIndicePedido
        ' and CheckIndiceConsignaciones. Each call replaces the table and command text, so a
        ' result is only valid until the next of these calls runs.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = Pase1
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim iMax = 0
            MyAdapter.Fill(MyData)
            ' MAX over no matching rows still gives one row holding NULL. Its ToString is "" and
            ' Val("") is 0, so a line type with no rows yields 0 here rather than an exception.
            If MyData.Rows.Count > 0 Then iMax = Val(MyData.Rows(0).Item(0).ToString)
            ' The connection is closed on the success path and again in the Catch, so neither exit
            ' leaves CoN open.
            CN_Close(CoN)
            Return iMax
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Inserts one ordencyr row and reports the outcome as an Int16: 1 when CrearVarios succeeds, 0
    ''' otherwise. Single quotes are stripped from orifprov and onombreprov, and the name is cut to
    ''' 70 characters after stripping. The date goes through FechaFormatedYMD before it is quoted.
    ''' </summary>
    Friend Function CrearOrdenesOCandMore(ByVal itiopo As Int16, lcodigo As Integer, odate As String, oidprov As Integer, orifprov As String, onombreprov As String, omoneda As Int16, ostatus As Int16, oidea As Integer) As Int16
        Dim Pase1 = "INSERT INTO ordencyr(otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea) VALUES(" & itiopo & "," & lcodigo & ",'" & FechaFormatedYMD(odate) & "'," & oidprov & ",'" & Replace(orifprov, "'", "") & "','" & Left(Replace(onombreprov, "'", ""), 70) & "'," & omoneda & "," & ostatus & "," & oidea & ")"
        If CrearVarios(Pase1, 1) Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' Sets ostatus on every ordencyr row that matches both otipo and oidlist, so all rows sharing
    ''' that pair change together. The result is the Boolean from CrearVarios.
    ''' </summary>
    Friend Function ChangeStatusOCandMore(ByVal itiopo As Int16, lcodigo As Integer, ostatus As Int16) As Boolean
        Dim Pase1 = "update ordencyr Set ostatus=" & ostatus & " where otipo=" & itiopo & " and oidlist=" & lcodigo & ""
        If CrearVarios(Pase1, 1) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Builds one clientes INSERT and either runs it or keeps it. When ilugar is nonzero, the text
    ''' is stored in AquiCopiasParam and True is returned without touching the database. The stored
    ''' text still holds the four @ names unfilled. When ilugar is 0, the INSERT runs with those
    ''' four values bound as parameters.
    ''' </summary>
    Friend Function CrearClienteNuevo(ByVal ilugar As Single, ByVal crif As String, ByVal cnombre As String, ByVal cdireccion As String,
                                      ByVal ccity As String, ByVal cprovince As String, ByVal ctelefono As String, ByVal ccorreo As String, ByVal cobservaciones As String, ByVal cestado As Integer, ByVal cAgenteRetenc As Integer, ByVal cfechabloquea As String,
                                      ByVal cdespacho As String, cdeuda As Double, cLimiteCredito As Double, ByVal ccompras As Double, ByVal cultimacompra As Double, ByVal cfechainicio As String,
                                      ByVal cfechaulcompra As String, ByVal cfechapago As String, ByVal cidvende As String, ByVal cvende1 As String, ByVal civendefijo As Integer, ByVal civacio1 As String, ByVal civacio2 As Integer,
                                      ByVal ciafavor As Double, ByVal ciafavor1 As Double, ByVal ciafavor2 As Double, ByVal cigrupo As Integer, ByVal climitar As Integer, ByVal cfechamaxlim As Integer, ByVal cvendesimp As Integer, ByVal cafecha As String, ByVal caaparte As String,
                                      ByVal catotaldeuda As Double, ByVal catotalpago As Double, ByVal caultimopago As Double, ByVal catotalcambioA As Double, ByVal cadefecha As String, ByVal cddncode As String, ByVal cclassfif As String, ByVal cdateinactive As String,
                                      ByVal ctotconsigna As Double, ByVal clastconsigna As String, ByVal ccontribuy As Integer, ByVal cidentifica As Integer, ByVal cjuridic As Integer, ByVal cinterndtas As String, ByVal ckeyafavor As String, ByVal camonedaapart As Byte) As Boolean
        ' Empty date texts become DateDefault, so each of the seven dates reaches FechaFormatedYMD
        ' as a date and never as "".
        If cfechabloquea = "" Then cfechabloquea = DateDefault
        If cfechainicio = "" Then cfechainicio = DateDefault
        If cfechaulcompra = "" Then cfechaulcompra = DateDefault
        If cfechapago = "" Then cfechapago = DateDefault
        If cafecha = "" Then cafecha = DateDefault
        If cadefecha = "" Then cadefecha = DateDefault
        If cdateinactive = "" Then cdateinactive = DateDefault
        ' This path opens its own connection with a 240-second timeout instead of using the shared
        ' CoN. The Using block disposes it even when ExecuteNonQuery throws.
        Dim cnx As New MySqlConnectionStringBuilder With {
            .Server = Ser_localHost,
            .Database = DBGlobal,
            .UserID = UserDordaBexRoot,
            .Password = PassDordaBexRoot,
            .ConnectionTimeout = 240}
        Dim Completado = False
        ' Argument and column names differ in places: cAgenteRetenc fills caplicaiva and
        ' cLimiteCredito fills cpagado. Doubles such as cdeuda are turned into text in the current
        ' culture, and any comma becomes a dot, so 12,5 is written as 12.5. Text fields turn '
        ' into ´ and are cut to the column widths, except cobservaciones, which is not cut.
        Dim Pase1 = "INSERT INTO clientes(crif, cnombre, cdireccion, ccity, cprovince, ctelefono, ccorreo, cobservaciones, cestado, caplicaiva, cfechabloquea, cdespacho, cdeuda, cpagado, ccompras, cultimacompra, cfechainicio, cfechaulcompra, cfechapago, cidvende, cvende1, civendefijo, civacio1, civacio2, ciafavor,ciafavor1,ciafavor2,cigrupo, climitar, cfechamaxlim, cvendesimp, cafecha, caaparte,catotaldeuda,catotalpago,caultimopago,catotalcambioa,cadefecha,cddncode,cclassfif,cdateinactive,ctotconsigna,camonedaapart,clastconsigna,ccontribuy,cidentifica,cjuridic,cinterndtas,ckeyafavor) values('" & Left(Replace(crif, "'", "´"), 22) & "','" & Left(Replace(cnombre, "'", "´"), 150) & "','" & Left(Replace(cdireccion, "'", "´"), 200) & "','" & Left(Replace(ccity, "'", "´"), 50) & "','" & Left(Replace(cprovince, "'", "´"), 50) & "','" & Left(Replace(ctelefono, "'", "´"), 120) & "','" & Left(Replace(ccorreo, "'", "´"), 100) & "','" & Replace(cobservaciones, "'", "´") & "'," & cestado & "," & cAgenteRetenc & ",'" & FechaFormatedYMD(cfechabloquea) & "','" & Replace(cdespacho, "'", "") & "'," & Replace(cdeuda, ",", ".") & "," & Replace(cLimiteCredito, ",", ".") & ", " & Replace(ccompras, ",", ".") & "," & Replace(cultimacompra, ",", ".") & ",'" & FechaFormatedYMD(cfechainicio) & "','" & FechaFormatedYMD(cfechaulcompra) & "','" & FechaFormatedYMD(cfechapago) & "'," & Val(cidvende) & ",'" & Replace(cvende1, "'", "´") & "'," & civendefijo & ",'" & Replace(civacio1, "'", "") & "'," & civacio2 & "," & PrepararMontosDBLparaDB(ciafavor) & "," & PrepararMontosDBLparaDB(ciafavor1) & "," & PrepararMontosDBLparaDB(ciafavor2) & "," & cigrupo & "," & climitar & "," & cfechamaxlim & "," & cvendesimp & ",'" & FechaFormatedYMD(cafecha) & "',@caaparte," & PrepararMontosDBLparaDB(catotaldeuda) & "," & PrepararMontosDBLparaDB(catotalpago) & "," & PrepararMontosDBLparaDB(caultimopago) & "," & PrepararMontosDBLparaDB(catotalcambioA) & ",'" & FechaFormatedYMD(cadefecha) & "',@cddncode,@cclassfif,'" & FechaFormatedYMD(cdateinactive) & "'," & Replace(ctotconsigna, ",", ".") & "," & camonedaapart & ",@clastconsigna," & ccontribuy & "," & cidentifica & "," & cjuridic & ",'" & Replace(Left(cinterndtas, 255), "'", "") & "','" & Replace(ckeyafavor, "'", "") & "')"
        ' The buffer is cleared on both paths, so after a direct insert (ilugar 0) it is left
        ' empty.
        AquiCopiasParam.Length = 0
        If ilugar <> 0 Then
            AquiCopiasParam.Append(Pase1)
            Completado = True
        Else
            Try
                Using con As New MySqlConnection(cnx.ToString)
                    con.Open()
                    Dim command As New MySqlCommand(Pase1, con)
                    command.Parameters.AddWithValue("@caaparte", caaparte)
                    command.Parameters.AddWithValue("@cddncode", cddncode)
                    command.Parameters.AddWithValue("@cclassfif", cclassfif)
                    command.Parameters.AddWithValue("@clastconsigna", clastconsigna)
                    command.ExecuteNonQuery()
                    con.Close()
                    Completado = True
                End Using
            Catch ex As Exception
                ' A failure is passed to Errores_locales with the exception message and the SQL,
                ' and the function then returns False.
                Errores_locales("", ex.Message, Pase1)
            End Try
        End If
        Return Completado
    End Function
    ''' <summary>
    ''' Follows the same split as CrearClienteNuevo, but every value is inlined with no parameters.
    ''' With ilugar 0 it runs through CrearVarios; otherwise the text is stored and True is
    ''' returned. Mappings to note: ctabank1/2 fill scuenta1/2, and cnbank1/2 fill sbanco1/2. The
    ''' four balances ssaldo to ssaldoc always start at 0.
    ''' </summary>
    Friend Function CrearProveedorNuevo(ByVal ilugar As Single, ByVal crif As String, ByVal cnombre As String, ByVal cobserva As String, cdireccion As String, ByVal ctelefono As String, ByVal ccorreo As String,
                                        ByVal ccorreo1 As String, ByVal cvendedor As String, ByVal cpaginaweb As String, ByVal ctabank1 As String, ByVal ctabank2 As String, ByVal cnbank1 As String, ByVal cnbank2 As String, ByVal cotros As String, ByVal cvarios As String, ByVal cinternalcode As Integer, ByVal cmontotaxret As Double, Sdaycredit As Int16, Sfrecvisit As Int16, Sfrecdesp As Int16, Slasdateped As String, Sfreemain As Integer) As Boolean
        Dim Pase1 As String
        Pase1 = "INSERT INTO proveedores(srif,snombre,sobserva,stelefono,sdireccion,scorreo,scorreo1,svendedor,spaginaweb,scuenta1,scuenta2,sbanco1,sbanco2,otros,svarios,ssaldo,ssaldoa,ssaldob,ssaldoc,scodeint,smontorettax,sdaycredit,sfrecvisit,sfrecdesp,slasdateped,sfreemain) values('" & Left(Replace(crif, "'", "´"), 22) & "','" & Left(Replace(cnombre, "'", "´"), 140) & "','" & Left(Replace(cobserva, "'", "´"), 200) & "','" & Left(Replace(ctelefono, "'", "´"), 120) & "','" & Left(Replace(cdireccion, "'", "´"), 200) & "','" & Left(Replace(ccorreo, "'", "´"), 100) & "','" & Left(Replace(ccorreo1, "'", "´"), 100) & "','" & Left(Replace(cvendedor, "'", "´"), 100) & "','" & Left(Replace(cpaginaweb, "'", "´"), 100) & "','" & Left(Replace(ctabank1, "'", "´"), 22) & "','" & Left(Replace(ctabank2, "'", "´"), 22) & "','" & Left(Replace(cnbank1, "'", "´"), 70) & "','" & Left(Replace(cnbank2, "'", "´"), 70) & "','" & Left(Replace(cotros, "'", "´"), 70) & "','" & Left(Replace(cvarios, "'", "´"), 100) & "',0,0,0,0," & cinternalcode & "," & PrepararMontosDBLparaDB(cmontotaxret) & "," & Sdaycredit & "," & Sfrecvisit & "," & Sfrecdesp & ",'" & FechaFormatedYMD(Slasdateped) & "'," & Sfreemain & ")"
        ' AquiCopiasParam is emptied before either branch, so a stored INSERT from an earlier call
        ' never survives into this one.
        AquiCopiasParam.Length = 0
        If ilugar = 0 Then
            If CrearVarios(Pase1, 1) Then
                Return True
            Else
                Return False
            End If
        Else
            AquiCopiasParam.Append(Pase1)
            Return True
        End If
    End Function
    Friend Function AddItemInPedido(jid As Integer, jfecha As String, jcant As Double, jcode As String, jdescribe As String, jprecio As Double, jsub_total As Double, jiva As String, jmedida As String, jgarantia As String, jdepartamento As String, jsubdepartamento As String, jref As String, jextras As String, jseriales As String, jcosto As Double, jdesc1 As Double, jcomision As Double, jidcliente As String, jotra1 As String, jvende As String, jiden As Integer, joblig As Integer, jidtipo As Integer, jlote As String, jfechavence As String, jubica As Integer, jtalla As Integer, jcolor As Integer, jmedempaque As String, jempaque As Double, jcodigoutf As String, jmultisellers As String, jlitros As Double, jgrados As Integer, jespecie As String, jmonedaApartConig As Byte, aterceros As Int16, jiditem As String, jqtypiezas As Double) As Boolean
        ' jmultisellers is placed unquoted in the SQL, so anything non-numeric, such as "", is
        ' replaced by 0 before the text is built.
        If Not IsNumeric(jmultisellers) Then jmultisellers = 0
        Dim Pase1 = "INSERT INTO pedidos(jid,jfecha,jcant,jcode,jdescribe,jprecio,jsub_total,jiva,jmedida,jgarantia,jdepartamento,jsubdepart,jref,jextras,jseriales,jcosto,jdesc1,jcomision,jidcliente,jotra1,jvende,jiden,joblig,jidtipo,jlote,jvacio2,jubica,jtalla,jcolor,jmedempaque,jempaque,jcodeut,jmsellers,jprout,jlitros,jgrados,jespecie,jmonedaapart,jidthird,jiditem,jqtypiezas) VALUES(" & jid & ",'" & FechaFormatedYMD(jfecha) & "'," & PrepararMontosDBLparaDB(jcant) & ",@p0,@p1," & PrepararMontosDBLparaDB(jprecio) & "," & PrepararMontosDBLparaDB(jsub_total) & "," & DevTaxNameINT(jiva) & ",@p2,@p3,@p4,@p5,@p6,@p7,@p8," & PrepararMontosDBLparaDB(jcosto) & "," & PrepararMontosDBLparaDB(jdesc1) & "," & PrepararMontosDBLparaDB(jcomision) & ",'" & Val(jidcliente) & "',@p9,@p10," & jiden & "," & joblig & "," & jidtipo & ",@p11,'" & Left(Trim(Replace(jfechavence, "'", "")), 10) & "'," & jubica & "," & jtalla & "," & jcolor & ",@p12," & PrepararMontosDBLparaDB(jempaque) & ",@p13," & jmultisellers & "," & aterceros & "," & PrepararMontosDBLparaDB(jlitros) & "," & jgrados & ",@p14," & jmonedaApartConig & ",0,@p15," & PrepararMontosDBLparaDB(jqtypiezas) & ")"
        ' The code and description are upper-cased. The description, guarantee, departments,
        ' reference, packing unit and species are cut to fixed lengths before they are bound.
        If CrearVarios(Pase1, 0, jcode.ToUpper, Left(jdescribe.ToUpper, 200), jmedida, Left(jgarantia, 70), Left(jdepartamento, 70), Left(jsubdepartamento, 70), Left(jref, 15), jextras, jseriales, jotra1, jvende, jlote, Left(jmedempaque, 5), jcodigoutf, Left(jespecie, 20), jiditem) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Inserts the listadopedidos header for order jid with jtipo fixed at 0. Success is judged by
    ''' CheckIndicePedido finding the jid, not by what CrearVarios returns. If the first check
    ''' misses, the same INSERT is sent once more and checked again. A jid that already exists
    ''' therefore returns True even if the insert itself fails.
    ''' </summary>
    Friend Function CrearelIndicedePedidos(jid As Integer, jfecha As String, jtotal As Double, jequipo As String, jstatus As Int16, jidcliente As Integer, jncliente As String, jrif As String, jdireccion As String, jtelefono As String, jmensaje As String, jvendeid As Integer, jdesc As Double, jrec As Double, jvacio As String, jvacio1 As String, jvacio2 As String, jvacio3 As String, jmail As String, jplace1 As String, jplace2 As String, jplace3 As String, jcountry As Integer) As Boolean
        Dim Pase1 = "INSERT INTO listadopedidos (jid,jtipo,jfecha,jtotal,jequipo,jstatus,jidcliente,jnCliente,jrif1,jdireccion,jtelefono,jmensaje,jvendeid,jdesc,jrec,jvacio,jvacio1,jvacio2,jvacio3,jmail,jplace1,jplace2,jplace3,juscountry) VALUES(" & jid & ",0,'" & FechaFormatedYMD(jfecha) & "'," & PrepararMontosDBLparaDB(jtotal) & ",'" & Left(jequipo.ToUpper, 70) & "'," & jstatus & "," & jidcliente & ",'" & Left(Replace(jncliente, "'", ""), 150) & "','" & Left(Replace(jrif, "'", ""), 22) & "','" & Left(Replace(jdireccion, "'", ""), 200) & "','" & Left(Replace(jtelefono, "'", ""), 120) & "','" & Left(Replace(jmensaje, "'", ""), 200) & "'," & jvendeid & "," & PrepararMontosDBLparaDB(jdesc) & "," & PrepararMontosDBLparaDB(jrec) & ",'" & Left(Replace(jvacio, "'", ""), 22) & "','" & Left(Replace(jvacio1, "'", ""), 70) & "','" & Left(Replace(jvacio2, "'", ""), 30) & "','" & Left(Replace(jvacio3, "'", ""), 30) & "','" & Left(Replace(jmail, "'", ""), 70) & "','" & Left(Replace(jplace1, "'", ""), 70) & "','" & Left(Replace(jplace2, "'", ""), 70) & "','" & Left(Replace(jplace3, "'", ""), 70) & "'," & jcountry & ")"
        CrearVarios(Pase1, 0)
        If CheckIndicePedido(jid) Then
            Return True
        Else
            CrearVarios(Pase1, 0)
            If CheckIndicePedido(jid) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns True when at least one listadopedidos row has this jid. A failed connection or query
    ''' also gives False, so "absent" and "could not check" look the same to callers such as
    ''' CrearelIndicedePedidos.
    ''' </summary>
    Friend Function CheckIndicePedido(ilon As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Pase1 = "select jid from listadopedidos where jid=" & ilon & ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = Pase1
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim Salida = False
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then Salida = True
            CN_Close(CoN)
            Return Salida
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Works like CheckIndicePedido, but checks listaConsignaciones by c_idpedido. It reuses the
    ''' same shared MyData, MyCommand and MyAdapter.
    ''' </summary>
    Friend Function CheckIndiceConsignaciones(ilon As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Pase1 = "select c_idpedido from listaConsignaciones where c_idpedido=" & ilon & ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = Pase1
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim Salida = False
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then Salida = True
            CN_Close(CoN)
            Return Salida
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
End Module
