Imports System.IO
Imports MySql.Data.MySqlClient

' The company database that every job reads and writes: Database/selvitix.sql and seed.sql, loaded as
' start.sh loads them into a database of the test's own, then, at least once per table and operation,
' the statement shapes that the program's SQL strings build (values in place of the code's expressions).
Public Class SchemaTests
    Private Const Servidor As String = "server=127.0.0.1;user id=root_admin;password=secret;AllowUserVariables=True"

    ''' <summary>
    ''' Sends each entry of Formas to a freshly loaded schema and fails with a list of every entry
    ''' the server rejects. A table or column renamed or dropped in the schema thus shows up next to
    ''' the statement that still uses it.
    ''' </summary>
    <Fact>
    Public Sub EveryStatementShapeFindsItsTablesAndColumns()
        ' The schema files are read from a Database folder under the test's output directory, so
        ' they have to be copied beside the test assembly.
        Dim carpeta = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database")
        ' Collects every failing shape instead of stopping at the first, so one run lists all the
        ' broken tables and columns together.
        Dim fallas As New List(Of String)
        ' The Using closes the connection even when an exception other than MySqlException ends
        ' the loop early. In that case the drop at the end is skipped.
        Using cn As New MySqlConnection(Servidor)
            ' Opened once; the schema load, the seed and every shape share this one session,
            ' including any user variable a shape sets.
            cn.Open()
            ' The test uses a database of its own. It is dropped first in case an earlier run
            ' stopped before its final drop, and utf8mb4 is named explicitly instead of taking the
            ' server default. Both statements go in one command.
            Ejecutar(cn, "drop database if exists selvitix_schematest; create database selvitix_schematest character set utf8mb4")
            ' ChangeDatabase switches the open connection, so the schema and every shape below run
            ' inside the new database although Servidor names none.
            cn.ChangeDatabase("selvitix_schematest")
            ' Ejecutar sends the whole file as one command instead of splitting it as MySqlScript
            ' does. The connector accepts several statements in one command, but a client-side
            ' DELIMITER line would reach the server and be refused.
            Ejecutar(cn, File.ReadAllText(Path.Combine(carpeta, "selvitix.sql")))
            ' The seed goes in after the schema, so the shapes run against the seeded rows as well
            ' as the empty tables.
            Ejecutar(cn, File.ReadAllText(Path.Combine(carpeta, "seed.sql")))
            ' Formas opens with a line break right after its quote and puts one between entries.
            ' Splitting on both CR and LF and dropping empty pieces yields one string per entry,
            ' whichever line ending the source was saved with.
            For Each linea In Formas.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                ' A count of 2 splits at the first pipe only. partes(0) is the label reported on
                ' failure, and partes(1) is the statement, kept whole even if it held another
                ' pipe. A line without a pipe has no partes(1), and the resulting exception is not
                ' caught below, so it ends the test.
                Dim partes = linea.Split({"|"c}, 2)
                ' Shapes run in order on one connection and one database. Rows inserted by earlier
                ' entries, such as stations, clientes or productos, are there for later UPDATEs
                ' and DELETEs, and a later INSERT that repeats a unique key is reported as a
                ' failure. New entries have to be placed with that in mind.
                Try
                    ' Only whether the server accepts the statement matters; rows changed or
                    ' returned are ignored.
                    Ejecutar(cn, partes(1))
                Catch ex As MySqlException
                    ' Only server errors are collected, labelled with the entry's label and
                    ' MySQL's error number, which makes the cause plain: 1146 for an unknown
                    ' table, 1054 for an unknown column. Any other exception fails the test at
                    ' once.
                    fallas.Add(partes(0) & ": " & ex.Number & " " & ex.Message)
                End Try
            Next
            ' Reached only when no uncaught exception occurred; otherwise the database stays until
            ' the next run drops it at the start.
            Ejecutar(cn, "drop database selvitix_schematest")
        End Using
        ' The message joins every failure with line feeds, so the test report shows them all at
        ' once. The test passes only when every shape was accepted.
        Assert.True(fallas.Count = 0, String.Join(vbLf, fallas))
    End Sub

    ''' <summary>
    ''' Runs MigradorCombos twice against a real database and a combo file, checking that the file's
    ''' line ends up in the table once and that the file is removed.
    ''' </summary>
    <Fact>
    Public Sub TheComboMigrationMovesEachComboFileIntoTheTableOnce()
        ' A combo product (pden 1) and its file Data\CB<code>.lss: one line of 50 % of C1, cost 10, price 20.
        Using cn As New MySqlConnection(Servidor)
            cn.Open()
            ' A separate database from the schema test, so the two never touch each other's
            ' tables.
            Ejecutar(cn, "drop database if exists selvitix_combotest; create database selvitix_combotest character set utf8mb4")
            ' As in the schema test, the connection switches to the new database so the script
            ' needs no database name.
            cn.ChangeDatabase("selvitix_combotest")
            ' Only the schema, not the seed, so the combo table starts empty and the single row
            ' counted at the end can only come from the migration.
            Ejecutar(cn, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "selvitix.sql")))
            ' pden '1' marks K1 as a combo, per the comment above. The code K1 is also what names
            ' the file CBK1.lss.
            Ejecutar(cn, "insert into productos(pcode,pdescribe,pden) values('K1','COMBO','1')")
        End Using
        ' The program connects through these shared settings, so they are pointed at the test
        ' database before MigradorCombos runs. They stay set after the test ends.
        ModMain.Ser_localHost = "127.0.0.1" : ModMain.UserDordaBexRoot = "root_admin" : ModMain.PassDordaBexRoot = "secret" : ModMain.DBGlobal = "selvitix_combotest"
        ' The returned folder is used as a prefix in front of Base/Data/, where the combo file is
        ' written.
        Dim ruta = CarpetaDeDatos("combos", "Data")
        ' Fields are tab-separated, and the line ends with CRLF. The 50, C1, 10 and 20 are the
        ' percentage, component code, cost and price named in the comment above, and the 20 is
        ' what is later checked in cventa1.
        File.WriteAllText(ruta & "Base/Data/CBK1.lss", String.Join(vbTab, {"º", "50", "C1", "COMPONENTE", "10", "20", "1", "VARIOS"}) & vbCrLf)
        ' True on the first run, when a file was found and moved into the table.
        Assert.True(ModMain.MigradorCombos())
        ' The file read is gone, so a later run adds no second row.
        Assert.False(File.Exists(ruta & "Base/Data/CBK1.lss"))
        ' With the file gone, the second call finds nothing to migrate and returns False, which
        ' keeps a later run from adding the same line twice.
        Assert.False(ModMain.MigradorCombos())
        ' A fresh connection with the database named in its string, since the first one was closed
        ' at its End Using.
        Using cn As New MySqlConnection(Servidor & ";database=selvitix_combotest")
            ' Opened explicitly, because ExecuteScalar needs an open connection.
            cn.Open()
            ' Exactly one row links K1 to C1 at price 20; a duplicate insert would show here as 2.
            Assert.Equal(1L, CLng(New MySqlCommand("select count(*) from comboss where ccode1='K1' and ccode2='C1' and cventa1=20", cn).ExecuteScalar()))
            ' Dropped only when every assertion above passed; after a failure the database stays
            ' until the next run drops it at the start.
            Ejecutar(cn, "drop database selvitix_combotest")
        End Using
    End Sub

    ''' <summary>
    ''' Runs text for its effect only, on a connection the caller has already opened, so one
    ''' ChangeDatabase applies to every call. It is used for scripts, DDL and every shape, where
    ''' only the server's acceptance matters and no rows are read.
    ''' </summary>
    Private Shared Sub Ejecutar(cn As MySqlConnection, sql As String)
        ' The command is disposed after each statement, while the connection stays open for the
        ' next.
        Using cmd As New MySqlCommand(sql, cn)
            ' For a SELECT, ExecuteNonQuery still has the server parse and run it, so an unknown
            ' column fails here even though no rows are read.
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' source file:line | statement
    Private Const Formas As String = "
Accmore.IgualaPrecios.vb:17|select pden,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido,pproduce,papartado,pinventarioinicial,pentradasx,psalidasx,pajustadox,pproducido,pinproduce FROM productos where pcode=@pcode;
Accmore.Aplicar.vb:87|DELETE FROM productos where pcode='1'
Accmore.Aplicar.vb:100|DELETE FROM combosS where ccode1='1';
Accmore.Aplicar.vb:101|DELETE FROM pseudoprod where pcodemain='1'
Accmore.Aplicar.vb:104|DELETE FROM lotes where lpcode='1';
Accmore.Aplicar.vb:107|DELETE FROM tycolorfull where tcfcod='1';
AjustesAll.CargarAjustes.vb:145|select tras_fecha,trasref,trresponsable,trmotivo,trextras,trst,trequipo,trvacio,trorigen,trcant,trcosto from trajustes where 1 order by tras_fecha Desc;
AjustIva.vb:110|UPDATE ventas set fvaliv1= 1 ,fvaliv2= 1 ,fvaliv3= 1 ,fbase2t= 1 where 1 ;
AjustIva.vb:112|UPDATE lbcompras set lbvaliv1= 1 ,lbvaliv2= 1 ,lbvaliv3= 1 ,lbvaliv4= 1 where 1 ;
AjustIva.vb:129|UPDATE lista_gastos set gvaliv1= 1 ,gvaliv2= 1 , gvaliv3= 1 , gvaliv4= 1 where 1 ;
ApartadosN.vb:58|select cid, crif, cnombre, cafecha, caaparte, catotaldeuda, catotalpago, caultimopago, cadefecha FROM clientes ;
AutoPagoPedido.EmularQuanty.vb:170|select * from pseudoprod where pcodeasoc=@pcodeasoc
AutoPagoPedido.PedidoCliente.vb:174|delete from pedidos where jid= 1
AutoPagoPedido.PedidoCliente.vb:190|select * from listadopedidos where jtipo=0 and upper(jequipo)=@equipo and jstatus=1
BalanceEmpresa.vb:78|select * from fondocajachican where vdecovi=10;
BalanceEmpresa.vb:149|select bid,bmoneid,btotal from banco;
Bancos.ListarBancos.vb:272|INSERT INTO banco(bcuenta,bbanco,btitular,btipo,btotal,bcredito,bdebito,botros,blineas,bmoneid,instru1,instru2,instru3,instru4) VALUES('1','1','1','1', 1 ,0,0,'1',0, 1 , 1 , 1 , 1 , 1 );
Bancos.ListarBancos.vb:275|update banco set bcuenta ='1',bbanco='1',btitular ='1',btipo ='1',botros ='1',blineas=0,btotal = 1 ,bmoneid= 1 ,instru1= 1 ,instru2= 1 ,instru3= 1 ,instru4= 1 where bid= 1 ;
Bancos.AgregarMovimiento.vb:230|DELETE FROM banco where bid ='1';
BuscaFacil.vb:99|select llinea, lcodigo from mlinea where ltipolinea=0 order by llinea asc;
CajaInfp.Inicio.vb:90|select nequipo from stations order by nequipo asc
CajaInfp.FondoImpresion.vb:116|select smoneda,smontoa,smontob,sdebehaber from ispagos where sidvinccpay= 1 and stipodoc<6 and sidequipo= 1 and smoneda= 1
CajaInfp.Cuadre.vb:261|select mpnombre,mpmoneda,mpidcode from fmediospagos order by mpnombre asc
CajaInfp.Cuadre.vb:778|select sids,sstatus from sesions where sestacion=@sestacion and susuario<>@susuario and sstatus=1
CajaMain.vb:210|delete from stations where nidcaja= 1
CajaMain.vb:357|INSERT INTO stations(nidcaja,nequipo,nparametro) VALUES( 1 ,'1',0)
CajaMain.vb:359|UPDATE stations set nidcaja= 1 ,nequipo='1' where nidcaja= 1
Clientes.SalvarApartado.vb:61|Update clientes Set crif ='1',cnombre ='1',cdireccion ='1',ccity='1',cprovince='1',ctelefono ='1',ccorreo ='1',cobservaciones='1',cestado = 1 ,caplicaiva= 1 ,cdespacho='1',cpagado= 1 ,cidvende= 1 ,civacio1='1',cvende1='1',civendefijo='1',cigrupo = 1 ,climitar= 1 ,cfechamaxlim= 1 ,cvendesimp=0,cddncode='1',cclassfif='1',cdateinactive='1',ccontribuy= 1 ,cidentifica= 1 ,cjuridic= 1 ,cinterndtas='1' where cid= 1
Clientes.FiniquitarApartado.vb:384|delete from listadopedidos where jid= 1
Clientes.CambioCuentas.vb:353|select * from deudacustomerlist where lidtipodeuda=0
Clientes.RestaurarDeudas.vb:67|select fpedid from ventas where 1
Clientes.CargaClientes.vb:238|select * from pedidos where jid= 1
Clientes.ImprimeAviso.vb:409|DELETE FROM clientes where cid ='1'
compraspro.AlmacenarDatos.vb:49|INSERT INTO lista_compras(buy_codigo,buy_fecha,buy_fechaa,buy_numerof,buy_ncontrol,buy_idprov,buy_provnombre,buy_provrif,buy_fechavence,Buy_moneda,Buy_desc1,Buy_desc2,Buy_desc3,Buy_desc4,Buy_desc5,buy_desc6,buy_desc7,buy_desc8,buy_desc9,buy_basea1,Buy_flete1,Buy_flete2,Buy_flete3,Buy_flete4,Buy_flete5,Buy_flete6,Buy_flete7,Buy_flete8,Buy_status,Buy_cif,Buy_tot1,Buy_baseimport,Buy_baseivaimport,buy_enterprise,buy_define,Buy_conforma,buy_calcul,Buy_total,buy_usuario,buy_equipo,buy_pagado,buy_doc,buy_ambito,buy_tipo,buy_numeroafec,buy_numerovinculo,Buy_indirects,buy_tasacambio,buy_otrsaldoajustado,buypagoscode,buyplanilla,buyexpediente,buyb1,buyb2,buyb3,buyb4,buybex,buyiva1,buyiva2,buyiva3) VALUES('1','1','1','1','1', 1 ,'1','1','1', 1 , 1 , 1 , 1 , 1 ,0,0,0,0,0, 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,0,'1', 1 ,0, 1 , 1 ,'1','1', 1 , 1 , 1 , 1 ,'1','1', 1 , 1 , 1 ,0,'1','1',0,0,0,0,0,0,0,0);
compraspro.AlmacenarDatos.vb:63|UPDATE lista_compras SET buy_fecha='1',buy_fechaa='1',buy_numerof='1',buy_ncontrol='1',buy_idprov= 1 ,buy_conforma= 1 ,buy_provnombre='1',buy_provrif='1',buy_fechavence='1',Buy_moneda= 1 ,Buy_desc1= 1 ,Buy_desc2= 1 ,Buy_desc3= 1 ,Buy_desc4= 1 ,Buy_desc5= 1 ,buy_desc6= 1 ,buy_desc7= 1 ,buy_desc8= 1 ,buy_desc9= 1 ,Buy_total= 1 ,buy_usuario='1',buy_equipo='1',buy_doc= 1 ,buy_ambito= 1 ,buy_tipo= 1 ,buy_numeroafec='1',buy_numerovinculo='1',Buy_indirects= 1 ,buy_tasacambio= 1 ,buy_otrsaldoajustado= 1 ,buy_baseimport= 1 ,buy_enterprise='1',buy_define= 1 ,buy_calcul= 1 ,Buy_status= 1 ,buypagoscode=0
compraspro.PreciosEliminar.vb:210|delete from lista_compras where buy_codigo= 1
ComprasPro.CargarCompras.vb:168|select * from lista_compras where 1 Order By buy_fecha Desc;
ConfMediosPagos.vb:75|delete from fmediospagos where mpidcode= 1
ConfMediosPagos.vb:431|INSERT INTO fmediospagos(mpidcode,mpnombre,mptipo,mpdigitalfisico,mpnacinternac,mpmoneda,mpigtf,mpbancario,mpidbanco,mpidpasarela,mpretencionporcent,mpsobreretntipo, mpcodefiscal,mpdecimales,mpposicion,mppredefine,mpvisible,mpemiteorecibe,mautopago) VALUES( 1 ,'1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'1', 1 , 1 , 1 , 1 , 1 , 1 )
ConfMediosPagos.vb:437|UPDATE fmediospagos set mpidcode= 1 ,mpnombre='1',mptipo= 1 ,mpdigitalfisico= 1 ,mpnacinternac= 1 ,mpmoneda= 1 ,mpigtf= 1 ,mpbancario= 1 ,mpidbanco= 1 ,mpidpasarela= 1 ,mpretencionporcent= 1 ,mpsobreretntipo= 1 ,mpcodefiscal='1',mpdecimales= 1 ,mpposicion= 1 ,mppredefine= 1 ,mpvisible= 1 ,mpemiteorecibe= 1 ,mautopago= 1 where mpidcode= 1
ConsignaC.Deudas.vb:363|delete from listaConsignaciones where c_id= 1 ;
Consignacion.vb:71|update listaConsignaciones set c_total= 1 where c_id= 1 ;
Consignaciones.vb:201|select c_id,c_idpedido,c_fechasince,c_total,c_idcustum,c_custum,c_rifcustum,c_status FROM listaConsignaciones ;
Corregir.vb:33|UPDATE docventas set dv_dateseals='1' where dv_idpedido= 1 and dv_freenow= 1
Corregir.vb:97|UPDATE lbcompras SET lbfechaa='1', lbfecha='1', lbnnc = '1', lbctrl ='1', lbnafec ='1' where lbtipo ='1' and lbref = '1';
Corregir.vb:106|UPDATE lbcompras SET lbfechaa='1', lbfecha='1', lbnfac = '1', lbctrl ='1' where lbtipo ='0' and lbref = '1';
CuentaCont.vb:37|select ccid, ccdescribe, ccsub, ccfecha from cucontable order by ccdescribe asc;
CuentaCont.vb:128|INSERT INTO cucontable(ccdescribe, ccsub, ccfecha) VALUES('1', 1 ,'1');
CuentaCont.vb:132|UPDATE cucontable SET ccdescribe='1',ccsub= 1 ,ccfecha='1' where ccid= 1
CuentaCont.vb:163|DELETE FROM CUCONTABLE WHERE CCID='1';
CuponOferta.vb:123|DELETE FROM promoting where ppid= 1 ;
CuponOferta.vb:169|Insert INTO promoting(ppcod,ppromo,ppcount,pplace,pdateini,pdateend,ppclass,ppaclance,ppromoting,ppmount,ppindice) Values ('1','1',0,0,'1','1', 1 ,0,0, 1 ,0);
CuponOferta.vb:189|UPDATE promoting SET ppcod='1',ppromo='1',ppcount=0,pplace=0,pdateini='1',pdateend='1',ppclass= 1 ,ppmount= 1 WHERE ppid= 1 ;
CuponOferta.vb:318|select ppid,ppcod,ppromo,ppcount,pplace,pdateini,pdateend,ppclass,ppaclance,ppromoting,ppmount,ppindice FROM promoting order by ppromo asc;
Departamentos.vb:304|INSERT INTO mlinea(ltipolinea,lcodigo,llinea,lcodigosub) VALUES( 1 , 1 ,'1',0);
Departamentos.vb:324|delete from mlinea where lcodigo= 1 and ltipolinea= 1 ;
Departamentos.vb:343|UPDATE mlinea set lcodigo= 1 ,llinea='1',lcodigosub=0 where ltipolinea= 1 and lcodigo= 1 ;
Egresosmultip.LlenarOrigen.vb:356|select vbank1,vbank2,vbank3 from fondocajachica where vdecovi=10;
Egresosmultip.Fondos.vb:16|select * from fondocaja where nusuario=@nusuario;
Emisiones.DineroyDeudas.vb:48|delete from deudacustomerlist where lyo= 1
Emisiones.DineroyDeudas.vb:110|DELETE FROM docventas where dv_idpedido= 1 and dv_freenow= 1 and dv_dateseals='1'
Empleados.PerfilSueldo.vb:304|UPDATE emprofile SET emprdet='1',emprtotals= 1 ,emprdiasxsemanas= 1 ,emprhorasxdia= 1 ,emprbono1= 1 ,emprbono2= 1 ,emprbono3=0,emprcount=0 where emprid= 1 ;
Empleados.PerfilSueldo.vb:344|INSERT INTO emprofile(emprdet,emprtotals,emprdiasxsemanas,emprhorasxdia,emprbono1,emprbono2,emprbono3,emprcount) VALUES ('1', 1 , 1 , 1 , 1 , 1 , 1 , 1 );
Empleados.DatosRecibo.vb:38|DELETE FROM emprofile where emprid= 1 ;
Empleados.DatosRecibo.vb:60|select emsueldotxt from employes where emsueldotxt=@bfind;
Empleados.Inicio.vb:57|select emprid,emprdet from emprofile order by emprid asc;
Empleados.AbrirNomina.vb:317|DELETE FROM employes where emrif ='1'
Empleados.CalculoPeriodo.vb:107|INSERT INTO employes(emNombre,emrif,emdir,emtelefono,emcorreo,emobserva,emsueldotxt,emperiod,emperi1,emperi2,emfechainicio,emfechavacaciones,emotro,emsueldobase,emdeudaactual,emafavor,emotros,emcostodiario,emdiastrabaj,emdiasextra,emdiasdeuda,emdiasfalse,emseguro,emseguro1,emince,emince1,emrec,emrec1) VALUES ('1','1','1','1','1','1','1','1','1','','1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 );
Empleados.PagarRecibo.vb:91|UPDATE employes SET emfechacobro='1',emafavor= 1 ,emince = 1 ,emperi1='1',emfechaotra='1',emotros=emotros + 1 ,emcostodiario = emcostodiario + 1 ,emdeudaactual = emdeudaactual - 1 ,emrec1 = 1 where emrif ='1';
ExpedientImportation.RegistroExpediente.vb:332|INSERT INTO expedienteimport (lexpediente,lguia,lref,lembarquedate,letadate,larribedate,loperaciondate,lmarcas,lenvases,lwbruto,lwnegto,lliquidation,ldeclaration,lvaloration,lstatus,lembarquetype,lsiduneacarga,lidcustomer,lempresaembarca,lvehiculo,lcountryorigen,llugarorigen,llugaradquiere,llugarembarque,laduanaaribed,llugarentrega,lcontenidoembarue,lobservaciones,lobservacionesb,lfuncionario,ldaterecpton,lprioridad,lcanal,laduanalocal,lvacioa,lvaciob,lcliente,lvaluador,lbultos,lotros,lvalorcif,lvalorfob) VALUES ('1','1','1','1','1','1','1','1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'1','1','1','1','1','1','1','1','1','1','1','1','1', 1 , 1 ,'1', 1 , 1 , 1 ,'1', 1 , 1 , 1 , 1 )
ExpedientImportation.RegistroExpediente.vb:349|UPDATE expedienteimport Set lexpediente='1',lguia='1',lref='1',lembarquedate='1',letadate='1',larribedate='1',loperaciondate='1',lmarcas='1',lenvases='1',lwbruto= 1 ,lwnegto= 1 ,lliquidation= 1 ,ldeclaration= 1 ,lvaloration= 1 ,lstatus= 1 ,lembarquetype= 1 ,lsiduneacarga= 1 ,lidcustomer= 1 ,lempresaembarca='1',lvehiculo='1',lcountryorigen='1',llugarorigen='1',llugaradquiere='1',llugarembarque='1',laduanaaribed='1',llugarentrega='1',lcontenidoembarue='1',lobservaciones='1',lobservacionesb='1',lfuncionario='1',ldaterecpton='1',lprioridad= 1 ,lcanal= 1 ,laduanalocal='1',lvacioa= 1 ,lvaciob= 1 ,lcliente= 1 ,lvaluador='1',lbultos= 1 ,lotros= 1 ,lvalorcif= 1 ,lvalorfob= 1 WHERE lexpediente='1'
ExpedientImportation.BuscarEliminar.vb:131|DELETE FROM expedienteimport WHERE lexpediente='1'
ExpedientImportation.vb:206|SELECT * FROM expedienteimport where lexpediente = @ref
FrmProveedor.vb:93|select srif,sproid,snombre from proveedores where replace(srif,'-','')='1'
Gastos.CargarGastos.vb:161|select * from lista_gastos where 1 order by gfecha Desc;
gastos.Aplicar.vb:241|INSERT INTO lista_gastos(gref,gfecha,gfechaa,gnumerof,gncontrol,gnafect,gidprov,gprovnombre,gprovrif,gfechavence,gdescribe,gstatus,gb1,gb2,gb3,gb4,gbex,gbiva1,gbiva2,gbiva3,gbiva4,gvaliv1,gvaliv2,gvaliv3,gvaliv4,gbtotal,gotrsaldoajustado,gtipo,gfiscal,gnota,gusuario,gequipo,gintro,gtasacambio,gpagado,gmoneda,g_flete2,gdefine,gpercibido,gigtf,bpagoscode) VALUES( 1 ,'1','1','1','1','1', 1 ,'1','1','1','1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,0, 1 , 1 , 1 , 1 ,'1','1','1', 1 , 1 , 1 , 1 , 1 ,0, 1 , 1 , 1 )
Gastos.Verificaciones.vb:112|DELETE FROM LISTA_GASTOS WHERE GREF= 1
Gastos.Verificaciones.vb:113|delete from lbcompras where lbref= 1
grupos.vb:40|select * from gruposcl
grupos.vb:281|DELETE FROM gruposcl where gid ='1'
grupos.vb:349|insert into gruposcl(gnombre, gobservaciones, gestado, gdate) values('1','1', 1 ,'1')
grupos.vb:357|Update gruposcl Set gnombre='1',gobservaciones='1',gestado= 1 ,gdate='1' where gid= 1
HuellaReader.vb:103|select * from usuarios where lhuella is not null
invent.Historico.vb:50|SELECT icode AS Codigo,idate AS Fecha,idescribe AS Detalle,iqty AS Entrada,0 AS Salida,idoc_pedido AS Pedido,'Compra' AS Tipo FROM inproducts WHERE icode = @icode AND idate BETWEEN '1' and '1' UNION ALL SELECT dv_code,dv_dateseals,dv_freenow,0,dv_qty,dv_idpedido,'Salida' FROM docventas WHERE dv_code = @icode AND dv_dateseals BETWEEN '1' and '1' ORDER BY Fecha ASC;
invent.CodigoImagen.vb:61|UPDATE combosS set ccode1='1' where ccode1='1';
invent.CodigoImagen.vb:71|UPDATE tycolorfull set tcfcod='1' where tcfcod='1';
iServicios.GuardarPrecios.vb:412|DELETE FROM servicios where scode ='1'
iServicios.ModificarCostos.vb:110|update moveproducts set mcode='1' where mcode='1' and mprser=1;
ListarLotesTyC.vb:118|Select tcftalla, tfexiste from tycolorfull where tcfcod = @bfind order by tcftalla ASC;
Listasimple.vb:31|select vidvende, vnombre from vendedores order by vnombre asc;
ListOc.vb:114|select otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea from ordencyr where otipo= 1 ;
LotesFull.vb:389|INSERT INTO lotes(lpcode, lpcombo, lpvence,lexiste,lexiste1,lexiste2,lexiste3,lexiste4,lexiste5,lexiste6,lexiste7,lexiste8,lexiste9,lexiste10,lpprecio) VALUES('1','1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 );
LotesFull.vb:393|UPDATE lotes SET lpcombo='1',lpvence='1',lexiste= 1 ,lexiste1= 1 ,lexiste2= 1 ,lexiste3= 1 ,lexiste4= 1 ,lexiste5= 1 ,lexiste6= 1 ,lexiste7= 1 ,lexiste8= 1 ,lexiste9= 1 ,lexiste10= 1 ,lpprecio= 1 WHERE lpcode='1' and lpcombo='1';
Main.Menus.vb:95|UPDATE dailydat SET destadodia=1 where ddecovi=10;
Main.vb:154|select * from dailydat where ddecovi=10
ModMain.VendidosDiario.vb:370|UPDATE servicios SET shoy=0, stotalhoy=0, sehoy=0, setotalhoy=0
ModMain.VendidosDiario.vb:376|DELETE FROM Moveproducts
ModMain.VendidosDiario.vb:381|DELETE FROM checkinvoice
ModMain.VendidosDiario.vb:406|INSERT INTO iestainvent(idate,istarinv,istarinv_qty, ifinalinv,ifinalinv_qty, iininv,iininv_qty, ioutvinv,ioutvinv_qty, ioutajinv,ioutajinv_qty, iinprodinv,iinprodinv_qty, ioutprodinv,ioutprodinv_qty, isendsuc,isendsuc_qty,itasacambio) values('1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 )
ModMain.VendidosDiario.vb:449|delete from trasladomain where ts_tipotras=1
ModMain.ExportarRecibos.vb:463|INSERT INTO combosS(cdescribe, ccode1, ccode2, pdepaid, cdepartamento, ccosto, cventa1, cporc1, cventa2, cfechaV) VALUES('1', '1', '1', '1', '1', 1 , 1 , 1 , 1 ,'1')
ModMain.CrearProductos.vb:143|UPDATE listadopedidos SET jfecha='1',jtotal= 1 ,jequipo='1',jstatus= 1 ,jidcliente= 1 ,jrif1='1',jncliente='1',jdireccion='1',jtelefono='1',jmensaje='1',jvendeid= 1 ,jdesc= 1 ,jrec= 1 ,jvacio='1',jvacio1='1',jvacio2='1',jvacio3='1',jmail='1',jplace1='1',jplace2='1',jplace3='1',juscountry= 1 where jid= 1
ModMain.CrearProductos.vb:193|INSERT INTO productos(pcode, preferencia, pdescribe, pdepaid, pdepartamento,plinid, psublinea,plinida,psublineaa, pmarid, pmarca, pproid, pproveedor, pgarantia, pextras, pcosto, pcostoreal, pgastos, pdesc1, pventa1, pporc1, pventa2, pporc2, pventa3, pporc3, pventa4, pporc4, pventa5, pporc5, pempaque,pmaxp2,pmaxp3, pmedida, pmedempaque, piva, pserialchk, pden, pexiste, pdeposito1, pdeposito2, pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pubicaplace,pcomprometido,pproduce, papartado, pcostoxuniini, pinventarioinicial, pcostoinventi, pentradasx, ptotalentradas, psalidasx, ptotalsalidas, pajustadox, ptotalajustado, ptrasladoenviado, ptrasladorecibido, pproducido, ptotalproducido, pinproduce, ptotinproduce, pagotado, pcostosalen, phoy, ptotalhoy, pehoy, petotalhoy, pobservacion, psucursal, prestinge, prestinmax, pdescuenta, pcomision, pchistoric, ploteis, ptallais, pcoloris, pintercode, pdatevoid, pmoneydif,pcahonta,plitros,pgrados,pespecie,plock,ptasac,pwneg) VALUES('1','1','1', 1 ,'1', 1 ,'1', 1 ,'1', 1 ,'1', 1 ,'1','1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'1','1', 1 , 1 , 1 , 1 ,'1', 1 , 1 , 1 )
ModMain.CrearProductos.vb:230|INSERT INTO servicios(scode, sdescribe, sdepartamento,spret,sventa5, sgarantia, sextras, scosto, scostoreal, sgastos, sdesc1, sventa1, sporc1, sventa2, sporc2, sventa3, sporc3, sventa4, sporc4, smedida, siva,sserialchk, ssalidasx, stotalsalidas, shoy, stotalhoy, sehoy, setotalhoy, sdescuenta, scomision,schistoric,semptychk,smoneydif,stasac,sthirdcheck,sthirdid) VALUES('1','1','1',0,0,'1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'UNI', 1 ,0,0,0,0,0,0,0, 1 , 1 ,0, 1 , 1 ,0, 1 , 1 )
ModMain.CrearProductos.vb:252|INSERT INTO pseudoprod(pcodeasoc,pcodemain,pdescribeextra,pqtyby,priceunit,pmore) VALUES('1','1','1', 1 , 1 , 1 )
ModMain.ClientesPedidos.vb:35|INSERT INTO ordencyr(otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea) VALUES( 1 , 1 ,'1', 1 ,'1','1', 1 , 1 , 1 )
ModMain.ClientesPedidos.vb:40|update ordencyr Set ostatus= 1 where otipo= 1 and oidlist= 1
ModMain.ClientesPedidos.vb:65|INSERT INTO clientes(crif, cnombre, cdireccion, ccity, cprovince, ctelefono, ccorreo, cobservaciones, cestado, caplicaiva, cfechabloquea, cdespacho, cdeuda, cpagado, ccompras, cultimacompra, cfechainicio, cfechaulcompra, cfechapago, cidvende, cvende1, civendefijo, civacio1, civacio2, ciafavor,ciafavor1,ciafavor2,cigrupo, climitar, cfechamaxlim, cvendesimp, cafecha, caaparte,catotaldeuda,catotalpago,caultimopago,catotalcambioa,cadefecha,cddncode,cclassfif,cdateinactive,ctotconsigna,camonedaapart,clastconsigna,ccontribuy,cidentifica,cjuridic,cinterndtas,ckeyafavor) values('1','1','1','1','1','1','1','1', 1 , 1 ,'1','1', 1 , 1 , 1 , 1 ,'1','1','1', 1 ,'1', 1 ,'1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'1','1', 1 , 1 , 1 , 1 ,'1','1','1','1', 1 , 1 ,'1', 1 , 1 , 1 ,'1','1')
ModMain.ClientesPedidos.vb:88|INSERT INTO proveedores(srif,snombre,sobserva,stelefono,sdireccion,scorreo,scorreo1,svendedor,spaginaweb,scuenta1,scuenta2,sbanco1,sbanco2,otros,svarios,ssaldo,ssaldoa,ssaldob,ssaldoc,scodeint,smontorettax,sdaycredit,sfrecvisit,sfrecdesp,slasdateped,sfreemain) values('1','1','1','1','1','1','1','1','1','1','1','1','1','1','1',0,0,0,0, 1 , 1 , 1 , 1 , 1 ,'1', 1 )
ModMain.ClientesPedidos.vb:103|INSERT INTO pedidos(jid,jfecha,jcant,jcode,jdescribe,jprecio,jsub_total,jiva,jmedida,jgarantia,jdepartamento,jsubdepart,jref,jextras,jseriales,jcosto,jdesc1,jcomision,jidcliente,jotra1,jvende,jiden,joblig,jidtipo,jlote,jvacio2,jubica,jtalla,jcolor,jmedempaque,jempaque,jcodeut,jmsellers,jprout,jlitros,jgrados,jespecie,jmonedaapart,jidthird,jiditem,jqtypiezas) VALUES( 1 ,'1', 1 ,'1','1', 1 , 1 , 1 ,'1','1','1','1','1','1','1', 1 , 1 , 1 ,'1','1','1', 1 , 1 , 1 ,'1','1', 1 , 1 , 1 ,'1', 1 ,'1', 1 , 1 , 1 , 1 ,'1', 1 ,0,'1', 1 )
ModMain.ClientesPedidos.vb:108|INSERT INTO listadopedidos (jid,jtipo,jfecha,jtotal,jequipo,jstatus,jidcliente,jnCliente,jrif1,jdireccion,jtelefono,jmensaje,jvendeid,jdesc,jrec,jvacio,jvacio1,jvacio2,jvacio3,jmail,jplace1,jplace2,jplace3,juscountry) VALUES( 1 ,0,'1', 1 ,'1', 1 , 1 ,'1','1','1','1','1', 1 , 1 , 1 ,'1','1','1','1','1','1','1','1', 1 )
ModMain.DeudaDocumentos.vb:216|INSERT INTO deudacustomerlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence,lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidvendedor,lfechapagoultima,lidcaja,loperador,lobservaciones,lvinculo) VALUES( 1 , 1 , 1 , 1 ,'1','1','1', 1 , 1 , 1 , 1 , 1 , 1 ,'1', 1 ,'1','1', 1 )
ModMain.DeudaDocumentos.vb:218|UPDATE deudacustomerlist Set lidtipodeuda= 1 ,lidcliente= 1 ,lpedidodoc= 1 ,ltipodoc= 1 ,ldocnumber='1',lfecha='1',lfechavence='1',lmonedeuda= 1 ,ltotaldeuda= 1 ,ltotalpagado= 1 ,ltasacambio= 1 ,lstatus= 1 ,lidvendedor= 1 ,lfechapagoultima='1',lidcaja= 1 ,loperador='1',lobservaciones='1',lvinculo= 1 WHERE lyo= 1
ModMain.DeudaDocumentos.vb:290|INSERT INTO deudasupplierlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence,lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidreferencia,lfechapagoultima,lidcaja,loperador,lobservaciones,lvinculo) VALUES( 1 , 1 , 1 , 1 ,'1','1','1', 1 , 1 , 1 , 1 , 1 , 1 ,'1', 1 ,'1','1', 1 )
ModMain.DeudaDocumentos.vb:294|UPDATE deudasupplierlist Set lidtipodeuda= 1 ,lidcliente= 1 ,lpedidodoc= 1 ,ltipodoc= 1 ,ldocnumber='1',lfecha='1',lfechavence='1',lmonedeuda= 1 ,ltotaldeuda= 1 ,ltasacambio= 1 ,lstatus= 1 ,lidreferencia= 1 ,lfechapagoultima='1',lidcaja= 1 ,loperador='1',lobservaciones='1',lvinculo= 1 WHERE lyo= 1
ModMain.DeudaDocumentos.vb:334|select lyo,lmonedeuda from deudasupplierlist where lidcliente= 1
ModMain.VentasPagos.vb:61|delete from deudasupplierlist where lyo= 1
ModMain.VentasPagos.vb:80|select pays_vinculoidpay from paysinvoice where pays_idpedidodoc= 1
ModMain.VentasPagos.vb:126|select peempty from peislr where 1 and pename<>'ANULADO'
ModMain.VentasPagos.vb:148|select pesite from retmcpal where 1 and pename<>'ANULADO'
ModMain.VentasPagos.vb:184|INSERT INTO VENTAS(fpedid,fnumero,fnfact2,fnafec,fdate,ftipo,fhora,fclienteid,fclienten,fclienterif,fclientedir,fclientetele,fmensaje,fcostot,ftotal,fpdesc,fprec,fbase1,fbase2,fbase3,fbase4,fexento,fiva1,fiva2,fiva3,fvaliv1,fvaliv2,fvaliv3,fbase1t,fbase2t,fbase3t,fbase4t,fexentot,ftotalthirds,fotrimp,fdescuento,frecargo,fameri,fche,fncd,fpco,fcondicion,fvencimiento,ftransporte,fidvende,fvende,fcajas,fuser,fequipo,fcodetipo,ffctcontrol,fempty,fcobros,fretiva,fretpago1,fretis,fespec,facumul,fmonid,fretisrl,fnumret,fmoneda,fdatea,fdetallepago,fexport,fuuid,fcheckpos,fdatepago,fpropina2,idnamethirds,fempty2,fempty3) VALUES( 1 ,'1','1','1','1','1','1', 1 ,'1','1','1','1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'1','1','1','1','1','1','1','1','1','1','1', 1 ,0,0,0, 1 , 1 , 1 ,'1','1','1','1',SHA2(CONCAT(fpedid, '_', ftotal), 256), 1 ,'1', 1 ,'1', 1 , 1 , 1 , 1 )
ModMain.VentasPagos.vb:250|INSERT INTO inproducts(icode,idate,idescribe,iqty,idoc_pedido) VALUES('1','1','1', 1 , 1 )
ModMain.VentasPagos.vb:341|INSERT INTO ispagos(sidped,sidvinccpay,stipopago,smoneda,smontoa,smontob,stcambio,sambito,sdatepayme,sdatepay,sstatuspayme,sdebehaber,scontar,sref,stime_reg,sidbank,sidbankget,sdeta,sdetb,sphone,sfree,sinborrable,stipodoc,sidcomplent,sidrelation,suser,sidequipo) VALUES( 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'1','1', 1 , 1 , 1 ,'1','1', 1 , 1 ,'1','1','1', 1 , 1 , 1 , 1 , 1 ,'1', 1 )
ModMain.VentasPagos.vb:375|UPDATE ispagos SET sidped= 1 ,sidvinccpay= 1 ,stipopago= 1 ,smoneda= 1 ,smontoa= 1 ,smontob= 1 ,stcambio= 1 ,sambito= 1 ,sdatepayme='1',sdatepay='1',sstatuspayme= 1 ,sdebehaber= 1 ,scontar= 1 ,sref='1',stime_reg='1',sidbank= 1 ,sidbankget= 1 ,sdeta='1',sdetb='1',sphone='1',sfree= 1 ,sinborrable= 1 ,stipodoc= 1 ,sidcomplent= 1 ,sidrelation= 1 ,suser='1',sidequipo= 1 WHERE sidpayme= 1
modMain.TallasColores.vb:188|Select tatipo from tyctallvinc where taid = 1
modMain.TallasColores.vb:252|Select caid from tyccolorvinc where catipo = @catipo
ModMain.IngresosEgresos.vb:14|select ccode2 FROM combosS where ccode2=@bfind and pdepaid
ModMain.SetupValues.vb:20|select * FROM Moveproducts
ModMain.SetupValues.vb:203|select hdbmysqlversion from fijos where hdecov=10
ModMain.SetupValues.vb:450|UPDATE fijos SET holddbname='' where hdecov=10
ModMain.VerificarModulos.vb:298|SELECT lbref FROM lbcompras WHERE 1
ModMain.MedidasTasas.vb:209|select * from otrmoney where vdecov=10
ModMain.LotesTareas.vb:133|UPDATE dailydat SET dotros='1c'
ModMain.LotesTareas.vb:238|UPDATE sucursal SET suc_ip=suc_equipo,suc_equipo=suc_folder,suc_folder='',suc_anun=0 where suc_ip is NULL
ModMain.CostosFijos.vb:18|select cmontovalor,cmoneda from costosfijos order by ccostodescribe asc;
ModMain.ReporteInventarios.vb:183|select * from trasladomain where ts_tipotras=1 order by ts_idorder Asc
MoneyAllsType.vb:636|Update otrmoney Set vcambioa1= 1 ,vcambiob1= 1 ,vnomb1='1',otipo1= 1 ,vcambioa2= 1 ,vcambiob2= 1 ,vnomb2='1',otipo2= 1 ,vcambioa3= 1 ,vcambiob3= 1 ,vnomb3='1',otipo3= 1 ,vcambioa4= 1 ,vcambiob4= 1 ,vnomb4='1',otipo4= 1 ,vcambioa5= 1 ,vcambiob5= 1 ,vnomb5='1',otipo5= 1 WHERE vdecov=10;
PagoCtrlNew.ProcesarEgreso.vb:315|Update employes Set emdeudaactual=emdeudaactual + 1 ,emfechafalta='1' where emrif ='1'
PagoNew.FacturarLegal.vb:325|UPDATE cards SET cid= 1 , cfechas='1' where code15='1';
PagoProveedores.SumarDocs.vb:528|INSERT INTO paysmain(pay_fecha,pay_idproveedor,pay_tipopay,pay_montopago,pay_tasacambio,pay_moneda,pay_moreinfo,pay_metodos) VALUES('1', 1 , 1 , 1 , 1 , 1 , 1 ,'1')
PagoProveedores.SumarDocs.vb:532|UPDATE paysmain SET pay_fecha='1',pay_idproveedor= 1 ,pay_tipopay= 1 ,pay_montopago= 1 ,pay_tasacambio= 1 ,pay_moneda= 1 ,pay_moreinfo= 1 ,pay_metodos='1' where pay_idunique= 1
PagoProveedores.SumarDocs.vb:541|DELETE FROM paysmain WHERE pay_idunique= 1 AND pay_idproveedor= 1
PagoProveedores.SumarDocs.vb:557|INSERT INTO paysinvoice(pays_vinculoidpay,pays_idpedidodoc,pays_tipopay,pays_montopago,pays_tasacambio,pays_moneda) VALUES( 1 , 1 , 1 , 1 , 1 , 1 )
PagoProveedores.SumarDocs.vb:561|UPDATE paysinvoice SET pays_vinculoidpay= 1 ,pays_idpedidodoc= 1 ,pays_tipopay= 1 ,pays_montopago= 1 ,pays_tasacambio= 1 ,pays_moneda= 1 where pays_idunique= 1
PagoProveedores.HisPagosRetenciones.vb:6|DELETE FROM paysinvoice where pays_idunique= 1 AND pays_vinculoidpay= 1
PagoProveedores.HisPagosRetenciones.vb:44|SELECT * FROM paysmain INNER JOIN paysinvoice ON paysinvoice.pays_vinculoidpay = paysmain.pay_idunique where pays_idpedidodoc= 1 AND paysmain.pay_fecha BETWEEN '1' and '1'
Presupuestos.BuscarProductos.vb:317|select scode, sdescribe, sdepartamento, sgarantia, sextras, scosto, sventa1, sporc1, sventa2, sporc2, sventa3, sporc3, sventa4, sporc4, smedida, siva, sserialchk, semptychk, ssalidasx, stotalsalidas, sfechav, sdescuenta, scomision,smoneydif,stasac FROM servicios where scode =@bfind
Produce.ListarProducciones.vb:253|select * from produce_list where plstatus < 4 order by pldateini desc;
Produce.EditarSalvar.vb:171|INSERT INTO produce_list(plnombre,plformula,plfinalprod,plfinaluni,plfinalqty,pldateini,pldatefin,plnrolote,pldatevence,plcostoinicia,plcostofinal,pltotqtyused,plstatus,pllocaladd,plinforma) VALUES(@plnombre,@plformula,@plfinalprod,@plfinaluni,@plfinalqty,@pldateini,@pldatefin,@plnrolote,@pldatevence,0,@plcostofinal,0,1,@pllocaladd,@plinforma);
Produce.EditarSalvar.vb:189|Update produce_list set plnombre=@plnombre,plformula=@plformula,plfinalprod=@plfinalprod,plinforma=@plinforma,plfinaluni=@plfinaluni,plfinalqty=@plfinalqty,plcostofinal=@plcostofinal,plnrolote=@plnrolote,pldatevence=@pldatevence,pllocaladd=@pllocaladd where plid=@plid;
Produce.EditarSalvar.vb:454|select flnombre,fltime,flfinalqty from formula_list where flid= 1 ;
Produce.ProductsInProcess.vb:40|select * from produce_prd where pxidlist= 1 order by pxproducto asc;
Produce.ProductsInProcess.vb:124|select * from formula_prd where fpidlist= 1 order by fpproducto asc;
Produce.ProduceNew.vb:306|INSERT INTO produce_prd(pxidlist,pxcode,pxproducto,pxtipoprod,pxunidad,pxqty,pxcostouni,pxtotal,pxcheck) VALUES( 1 ,'1','1', 1 , 1 , 1 , 1 , 1 , 1 );
Produce.ProduceNew.vb:315|DELETE FROM produce_prd where pxidlist= 1 and pxcode='1' and pxcheck= 1 ;
Produce.ProduceNew.vb:392|DELETE FROM produce_list where plid= 1
proveedor.ListaHistorica.vb:357|delete from proveedores where sproid='1';
Proveedores.PagarSaldos.vb:303|select pirecibo, piperiodo, pifecha, pitipoper, pitipdoc, pirif, piname, pindoc, pinctrl, pinafec, pitotaltodo, piexento, pitotbase, pipralicu, pitotiva, piprreten, pitotret, pinexp, pifecharet, pivinc, piempty from pivva where pirif=@rif and 1 Order By pifecha Desc;
proveedores.vb:237|UPDATE proveedores SET snombre='1',srif='1',sobserva='1',stelefono='1',sdireccion='1',scorreo='1',svendedor='1',scorreo1='1',spaginaweb='1',scuenta1='1',scuenta2='1',sbanco1='1',sbanco2='1',otros='1',svarios='1',scodeint= 1 ,smontorettax= 1 ,sdaycredit= 1 ,sfrecvisit= 1 ,sfrecdesp= 1 ,sfreemain=0 where sproid= 1 ;
PseudoInvent.vb:332|UPDATE pseudoprod SET pdescribeextra='1',pqtyby= 1 ,priceunit= 1 ,pmore=0 WHERE pcodeasoc='1'
ReportsAll.ExhautivoNuevo.vb:35|select dv_qty,dv_code,dv_details,dv_priceunit,dv_taxid,dv_taxvalue,dv_medida, dv_iddeparta,dv_costo,dv_dctos,dv_cce,dv_globaldesc,dv_tasac1,dv_tasac2,dv_ndocstyle from docventas where 1
ReportsAll.ClientesProveedores.vb:18|SELECT dv.dv_code AS Codigo,dv.dv_details AS Descripcion, SUM(dv.dv_qty) AS SalidasQTY, AVG(CASE WHEN dv.dv_taxvalue > 0 THEN dv.dv_priceunit + (dv.dv_priceunit * dv.dv_taxvalue / 100) ELSE dv.dv_priceunit END) AS PrecioVentamasiva, SUM((CASE WHEN dv.dv_taxvalue > 0 THEN dv.dv_priceunit + (dv.dv_priceunit * dv.dv_taxvalue / 100) ELSE dv.dv_priceunit END) * dv.dv_qty) AS TotalVentamasiva, dpto.lcodigo AS IDDepartamento, dpto.llinea AS Departamento, subdpto.lcodigo AS IDSubDpto, subdpto.llinea AS SubDpto, dv.dv_utcode AS CodigoInterno From docventas AS dv LEFT JOIN mlinea AS dpto ON dv.dv_iddeparta = dpto.lcodigo AND dpto.ltipolinea = 0 LEFT JOIN mlinea AS subdpto ON dv.dv_idsupdep = subdpto.lcodigo AND subdpto.ltipolinea = 1 WHERE 1 GROUP BY dv.dv_code, dv.dv_details, dpto.lcodigo, dpto.llinea, subdpto.lcodigo, subdpto.llinea, dv.dv_utcode
ReportsAll.LotesTallas.vb:62|Select lpcode,lpcombo,lpvence,lexiste,lexiste1,lexiste2,lexiste3,lexiste4,lexiste5,lexiste6,lexiste7,lexiste8,lexiste9,lexiste10,lpprecio,lpcosto,lpor from Lotes
ReportsAll.AuditoriaLiquor.vb:32|select * from nauditoria where nfecha BETWEEN @nfechaini and @nfechafin and nregistros>0 order by nfecha desc
ReportsAll.GerenAdmiSaldos.vb:107|select * from iestainvent where 1 Order By idate Desc;
RetencionesISLR.Inicio.vb:142|select isrlestadodia, isrlfecha1, isrlfecha2 FROM preten
RetencionesISLR.AplicarFicha.vb:187|UPDATE peislr SET pendice='1' where pendice='1';
RetencionesISLR.SaveRelacion.vb:24|INSERT INTO peislr(pendice,perecibo,peperiodo,pefecha,perif,pename,pendoc,penctrl,pecode,peconcepto,petotope,peprreten,petotret,peesite,peresiden,pejurid,pefechret,pestatus,pevinc,pensujeto,peabonado,peempty,pvinculoislrid,pctrldig,petotglobal,pesustraendo) VALUES('1','1','1','1','1','1','1','1','1','1', 1 , 1 , 1 , 1 , 1 , 1 ,'1','', 1 , 1 , 1 , 1 , 1 ,'1', 1 , 1 )
RetencionesISLR.FindRifenPeriodo.vb:163|DELETE FROM peislr where peperiodo=@peperiodo and perif=@perif and pendoc=@pendoc and peempty= 1 and penctrl=@penctrl and round(petotret,2)= 1
RetencionesIVA.FichaPeriodo.vb:421|UPDATE preten SET destadodia=1, fecha1='1', fecha2='1'
RetencionesIVA.FichaPeriodo.vb:445|UPDATE pivva SET pindice='1' where pindice='1'
RetMcpalEmite.CargaRelaciones.vb:40|select imcplestadodia, imcplfecha1, isrlfecha2 FROM preten
RetMcpalEmite.AplicaRetencion.vb:121|UPDATE retmcpal SET pendice='1',pefecha='1',perif='1',pename='1',pedir='1',pendoc='1',penctrl='1',peconcepto='1',petotope= 1 ,peprreten= 1 ,petotret= 1 ,pensujeto= 1 ,pesite= 1 ,pefechret='1',pdateentrega='1',pvinculomcpalid= 1 ,pctrldig='' where perecibo='1'
RetMcpalEmite.AplicaRetencion.vb:150|INSERT INTO retmcpal(pendice,perecibo,pefecha,perif,pename,pedir,pendoc,penctrl,peconcepto,petotope,peprreten,petotret,pensujeto,pesite,pefechret,pdateentrega,pvinculomcpalid,pctrldig) VALUES('1','1','1','1','1','1','1','1','1', 1 , 1 , 1 , 1 , 1 ,'1','1', 1 ,'')
RetMcpalEmite.PrepararEntorno.vb:64|DELETE FROM retmcpal where perecibo='1' and perif='1' and pesite= 1 and pendoc='1' and penctrl='1' and round(petotret,2)= 1
Setup.PaisCorrelativos.vb:227|Select * FROM correlos;
Setup.PaisCorrelativos.vb:297|UPDATE correlos SET corre1= 1 ,corre2= 1 ,corre3= 1 ,corre4= 1 ,corre5= 1 ,corre6= 1 ,corre7= 1 ,corre8= 1 ,corre9= 1 ,corre10= 1 ,corre11= 1 ,corre12= 1 ,corre13= 1 ,corre14= 1 ,corre15= 1 ,corre16= 1 ,corre17= 1 ,corre18= 1 ,corre19= 1 ,corre20= 1 ,corre21= 1 ,corre22= 1 ,corre23= 1 ,corre24= 1 ,corre25= 1 ,corre26= 1 ,corre27= 1
Setup.Guardar.vb:197|UPDATE fijos SET hempresaf='1',hregistro='%1',hdireccion='1',htelefono='1',hotros='1',hmensaje1='1',hmensaje2='1',hamensaje3='1',hmenfiscal1='1',hmenfiscal2='1',hvende='1',himprire='1',hvacio1='1',hvacio2='1',hmasdesc='1',himageruta='1',htipocontribuye= 1 ,hiva1= 1 ,hiva2= 1 ,hiva3= 1 ,hiva4= 1 ,hfmone1='1',hfmone2='',hfmone3='',hvmone2= 1 ,hvmone3= 1 ,hndecr= 1 ,hndect='1',hcolormain= 1 ,hmil='1',hinv1='1',hinv2= 1 ,hinv3= 1 ,hinv4= 1 ,hinv5= 1 ,hinv6= 1 ,hinv7= 1 ,hinv8= 1 ,hinv9= 1 ,hinv10= 1 ,hinv11= 1 ,hinv12= 1 ,hinv13= 1 ,hinv14= 1 ,hinv15= 1 ,hinv16= 1 ,hinv17= 1 ,hinv18= 1 ,hinv19= 1 ,hinv20= 1 ,hinv21= 1 ,hinv22= 1 ,hinv23= 1 ,hinv24= 1 ,hinv25= 1 ,hinv26= 1 ,hinv27= 1 ,hinv28= 1 ,hinv29= 1 ,hinv30= 1 ,hinv31= 1 ,hinv32= 1 ,hinv33= 1 ,hinv34= 1 ,hinv35= 1 ,hinter= 1 ,hinter2='1',hinter3='1',hse1= 1 ,hse2='1',hse3= 1 ,hse4='1',hse5='1',hse6='1',hse7= 1 ,hse8= 1 ,hse9='1',hse10= 1 ,hback1= 1 ,hback2= 1 ,hback3= 1 ,hback4= 1 ,hsilotes= 1 ,hcomipor=0,hmodifica='1',husuer='1',hcountry='1',hmonsim='1',hivareten='1',hisdone=0 where hdecov=10;
SoportePrivAction.vb:9|UPDATE usuarios SET password=SHA2('0000',256),logsg =25, permisos ='1' where permisos <>'soporte'
Stock.vb:731|INSERT INTO tycolorfull (tcfcod,tcftalla,tfccolor,tfexiste,tfexiste1,tfexiste2,tfexiste3,tfexiste4,tfexiste5,tfexiste6,tfexiste7,tfexiste8,tfexiste9,tfexiste10,tfprecio) values('1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 )
Stock.vb:1549|UPDATE productos SET pcomprometido=pcomprometido- 1 ,psalidasx=psalidasx+ 1 ,ptotalsalidas=ptotalsalidas+ 1 ,pfechav='1',phoy=phoy+ 1 ,ptotalhoy=ptotalhoy+ 1 WHERE pcode='1'
Stock.vb:2353|INSERT INTO trasladomain(ts_idorder,ts_dateorder,ts_tipotras,ts_code,ts_describe,ts_quanty,ts_costofct,ts_costodirecto,ts_costoindirecto,ts_costofull,ts_ubicfrom,ts_ubiclocal,ts_lotes,ts_fechalote,ts_talla,ts_color,ts_tipodoc,ts_userfrom,ts_pcfrom,ts_userlocal,ts_pclocal,ts_dateprocess,ts_pv1,ts_pr1,ts_pv2,ts_pr2,ts_pv3,ts_pr3,ts_pv4,ts_pr4,ts_pv5,ts_pr5,ts_moneda,ts_d0,ts_d1,ts_d2,ts_d3,ts_d4,ts_d5,ts_d6,ts_d7,ts_d8,ts_d9,ts_d10,ts_fail) VALUES( 1 ,'1', 1 ,'1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 ,'1','1', 1 , 1 , 1 ,'1','1','1','1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 , 1 )
Stock.vb:2369|Update trasladomain set ts_tipotras= 1 ,ts_userlocal='1',ts_pclocal='1',ts_dateprocess='1',ts_d0= 1 ,ts_d1= 1 ,ts_d2= 1 ,ts_d3= 1 ,ts_d4= 1 ,ts_d5= 1 ,ts_d6= 1 ,ts_d7= 1 ,ts_d8= 1 ,ts_d9= 1 ,ts_fail= 1 ,ts_d10= 1 where ts_idorder= 1 and ts_code='1' and ts_quanty= 1
Stock.vb:2435|INSERT INTO moveproducts(mcode,mdate,mdescribe,mdoc,mcantidad,mcosto,mmoney,mlink,mprser,mexistefinal,mdocinternal) VALUES('1','1','1','1', 1 , 1 , 1 , 1 , 1 , 1 , 1 )
tarcnt.vb:21|select code15,cid,cfechas FROM cards ;
tarcnt.vb:117|INSERT INTO cards(code15, cid, cfechas) VALUES('1',0,'');
tarcnt.vb:192|delete from cards where code15='1'
TrabajaSucursal.vb:30|select * from Sucursal order by idsuc asc;
Traslados.AplicarLocal.vb:114|select trasref, tras_fecha, trtipo, trmotivo, trextras, trresponsable, trfirma, trorigen, trdestino, trdpto, trcant, trcosto, trtotal, trcuantos, trestado, trequipo, trvacio,trpeso,trtrasnp,trst from traslado where 1 order by tras_fecha Desc;
Traslados.CrearInforme.vb:89|INSERT INTO traslado(trasref,tras_fecha,trtipo,trmotivo,trextras,trresponsable,trfirma,trorigen,trdestino,trdpto,trcant,trcosto,trtotal,trcuantos,trestado,trequipo,trvacio,trpeso,trtrasnp,trst) values( 1 ,'1','1','1','1','1','1','1','1','1', 1 , 1 , 1 , 1 ,'1','1','1','1','1', 1 );
usuariosf.vb:323|DELETE FROM usuarios WHERE user ='1';
usuariosf.vb:987|INSERT INTO usuarios(user, password, permisos, logsg, logsr) VALUES('1',SHA2('1', 256),'1', 1 , 1 )
ValidadorDocumentos.vb:32|INSERT INTO checkinvoice(cpedid,cdate,cvalida) VALUES( 1 ,'1', 1 )
ValidadorDocumentos.vb:56|select * FROM checkinvoice where cpedid= 1"
End Class
