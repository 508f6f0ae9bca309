Imports MySql.Data.MySqlClient

Partial Module Module1

    ''' <summary>
    ''' How many columns named Ncampo the table Ntabla has in the company database: 0 means the
    ''' column is absent (the upgrade then adds it). -1 when the database cannot be read.
    ''' </summary>
    Friend Function CheckNcampo(ByVal Ncampo As String, ByVal Ntabla As String) As Integer
        ' When ConectaLe fails it has already logged the error, and returning -1 lets the caller
        ' tell an unreachable database apart from a missing column, which returns 0.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return -1
        ' The schema is DBGlobal, so a column with the same name in another database on the same
        ' server is not counted.
        Dim Comando As New MySqlCommand("select count(*) from information_schema.COLUMNS where TABLE_SCHEMA=@base and TABLE_NAME=@tabla and COLUMN_NAME=@campo", CoN)
        Comando.Parameters.AddWithValue("@base", DBGlobal)
        Comando.Parameters.AddWithValue("@tabla", Ntabla)
        Comando.Parameters.AddWithValue("@campo", Ncampo)
        Try
            ' ExecuteScalar returns the single count(*) value, and CInt turns it into an Integer.
            ' MySQL does not allow two columns with the same name in one table, so a column that
            ' is present gives 1.
            Dim Cuantos As Integer = CInt(Comando.ExecuteScalar())
            ' CoN is closed straight after the read, so the next ConectaLe call opens it again
            ' instead of reusing a connection left open by this check.
            CN_Close(CoN)
            Return Cuantos
        Catch ex As Exception
            ' The connection is closed before logging, so a failed query does not leave CoN open
            ' for the next helper.
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Verificando " & Ntabla & "." & Ncampo)
            ' A failure returns -1 and not 0, so the upgrade does not try to add a column to a
            ' table it could not read.
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Creates one of the tables the upgrade adds. Returns 1 when it was created, 0 when it
    ''' could not be (it exists already, or the name is not one of these).
    ''' </summary>
    Friend Function MakeTableDataBaseAll(ByVal Ntabla As String) As Integer
        Dim Ddl As String
        ' The name is lowercased before matching, so for example "PIVVA" picks the pivva
        ' definition. A name that is not listed returns 0 without touching the database.
        Select Case Ntabla.ToLower
            Case "deudasupplierlist"
                ' The columns and widths match those the receivables migration writes into
                ' deudacustomerlist (ldocnumber 20, loperador 50, fed by LEFT(fnumero,20) and
                ' LEFT(fuser,50)), with lidreferencia where that list has lidvendedor.
                Ddl = "CREATE TABLE deudasupplierlist(lyo INT AUTO_INCREMENT PRIMARY KEY,lidtipodeuda TINYINT,lidcliente INT,lpedidodoc INT,ltipodoc TINYINT,ldocnumber VARCHAR(20),lfecha DATE,lfechavence DATE,lmonedeuda TINYINT,ltotaldeuda DOUBLE,ltotalpagado DOUBLE,ltasacambio DOUBLE,lstatus TINYINT,lidreferencia INT,lfechapagoultima DATE,lidcaja TINYINT,loperador VARCHAR(50),lobservaciones VARCHAR(30),lvinculo INT)"
            Case "preten"
                Ddl = "CREATE TABLE preten(destadodia INT,fecha1 DATE,fecha2 DATE,isrlestadodia INT,isrlfecha1 DATE,isrlfecha2 DATE,imcplestadodia TINYINT,imcplfecha1 DATE,imcplfecha2 DATE)"
            Case "pivva"
                Ddl = "CREATE TABLE pivva(pindice VARCHAR(30),piperiodo VARCHAR(10),pifecha DATETIME,pirif VARCHAR(20),piname VARCHAR(150),pindoc VARCHAR(30),pinctrl VARCHAR(30),pctrldig VARCHAR(20),pinafec VARCHAR(30),pitipoper INT,pitipdoc INT,pitotaltodo DOUBLE,piexento DOUBLE,pitotbase DOUBLE,pipralicu DOUBLE,pitotiva DOUBLE,piprreten DOUBLE,pitotret DOUBLE,pinexp VARCHAR(30),pirecibo VARCHAR(30),pifecharet DATE,pivinc VARCHAR(30),pvinculoivaid INT,piempty INT)"
            Case "peislr"
                Ddl = "CREATE TABLE peislr(pendice VARCHAR(30),peperiodo VARCHAR(10),pefecha DATETIME,perif VARCHAR(20),pename VARCHAR(150),pendoc VARCHAR(30),penctrl VARCHAR(30),pctrldig VARCHAR(20),pecode VARCHAR(20),peconcepto VARCHAR(150),petotglobal DOUBLE,petotope DOUBLE,pensujeto DOUBLE,peprreten DOUBLE,pesustraendo DOUBLE,petotret DOUBLE,peabonado DOUBLE,peesite INT,peresiden INT,pejurid INT,pefechret DATE,pestatus VARCHAR(20),perecibo VARCHAR(30),pevinc INT,pvinculoislrid INT,peempty INT)"
            Case "nauditoria"
                ' The widths match the triggers created by ImplementTrigers, which cut USER() to
                ' 30 characters and the description to 150, so their values fit nusuarioguardia
                ' and ntabaudithas.
                Ddl = "CREATE TABLE nauditoria(nfecha DATE,ntime VARCHAR(10),nusuarioguardia VARCHAR(30),ntabla VARCHAR(50),nregistros INT,ntabaudithas VARCHAR(150))"
            Case "costosfijos"
                Ddl = "CREATE TABLE costosfijos(ccostodescribe VARCHAR(100),cmontovalor DOUBLE,cmoneda INT)"
            Case "retmcpal"
                Ddl = "CREATE TABLE retmcpal(pendice VARCHAR(30),peperiodo VARCHAR(10),pefecha DATETIME,perif VARCHAR(20),pename VARCHAR(150),pedir VARCHAR(100),pendoc VARCHAR(30),penctrl VARCHAR(30),pctrldig VARCHAR(20),peconcepto VARCHAR(150),petotope DOUBLE,pensujeto DOUBLE,peprreten DOUBLE,petotret DOUBLE,pefechret DATE,pdateentrega DATE,perecibo VARCHAR(30),pesite INT,pvinculomcpalid INT)"
            Case "paysmain"
                ' paysmain and paysinvoice each get an AUTO_INCREMENT key, and pays_vinculoidpay
                ' in paysinvoice holds a number of the kind pay_idunique generates.
                Ddl = "CREATE TABLE paysmain(pay_idunique INT AUTO_INCREMENT PRIMARY KEY,pay_fecha DATE,pay_idproveedor INT,pay_tipopay INT,pay_montopago DOUBLE,pay_tasacambio DOUBLE,pay_moneda INT,pay_moreinfo INT,pay_metodos VARCHAR(255))"
            Case "paysinvoice"
                Ddl = "CREATE TABLE paysinvoice(pays_idunique INT AUTO_INCREMENT PRIMARY KEY,pays_vinculoidpay INT,pays_idpedidodoc INT,pays_tipopay INT,pays_montopago DOUBLE,pays_tasacambio DOUBLE,pays_moneda INT)"
            Case "expedienteimport"
                Ddl = "CREATE TABLE expedienteimport(lexpediente VARCHAR(30),lguia VARCHAR(50),lref VARCHAR(50),lstatus INT,lprioridad INT,lcanal INT,lidcustomer INT,lcliente BOOL,lembarquetype INT,lembarquedate DATE,letadate DATE,larribedate DATE,loperaciondate DATE,ldaterecpton DATE,lmarcas VARCHAR(100),lenvases VARCHAR(100),lbultos DOUBLE,lwbruto DOUBLE,lwnegto DOUBLE,lliquidation DOUBLE,ldeclaration DOUBLE,lvaloration DOUBLE,lvalorcif DOUBLE,lvalorfob DOUBLE,lsiduneacarga DOUBLE,lempresaembarca VARCHAR(100),lvehiculo VARCHAR(100),lcountryorigen VARCHAR(50),llugarorigen VARCHAR(100),llugaradquiere VARCHAR(100),llugarembarque VARCHAR(100),laduanaaribed VARCHAR(100),laduanalocal VARCHAR(100),llugarentrega VARCHAR(100),lcontenidoembarue VARCHAR(255),lobservaciones VARCHAR(255),lobservacionesb VARCHAR(70),lfuncionario VARCHAR(100),lvaluador VARCHAR(30),lvacioa DOUBLE,lvaciob DOUBLE,lotros TINYINT)"
            Case "inproducts"
                Ddl = "CREATE TABLE inproducts(icode VARCHAR(30),idate DATE,idescribe VARCHAR(200),iqty DOUBLE,idoc_pedido INT)"
            Case Else
                Return 0
        End Select
        ' CREATE TABLE has no IF NOT EXISTS, so an existing table makes CrearVarios fail. With
        ' Nmostrar 0 that failure is only logged, and it comes back as 0, the same result as any
        ' other error.
        If CrearVarios(Ddl, 0) Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Copies the operator sessions kept in fondocajan (before 221) into the new sesions table.
    ''' </summary>
    Friend Function MigrarSesiones() As Boolean
        ' Rows whose nusuario is empty are skipped, and each copied session gets sstatus and skeep
        ' set to 0. An INSERT that matches no rows still runs without error and returns True.
        Return CrearVarios("INSERT INTO sesions(susuario,sestacion,sfondo1,sfondo2,sfondo3,sstatus,sinicio,sfin,skeep) SELECT nusuario,nequipo,nfondo1,nfondo2,nfondo3,0,ninicio,nfin,0 FROM fondocajan WHERE nusuario<>''", 0)
    End Function
End Module
