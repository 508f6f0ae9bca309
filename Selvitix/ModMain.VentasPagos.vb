' Records sales, stock entries and payments in the MySQL database, and reports whether an order or
' document still has linked payments or withholdings. Each write is built as one SQL string: text
' is escaped, amounts pass through PrepararMontosDBLparaDB and dates through FechaFormatedYMD.
' Some methods open their own MySqlConnection from the shared server and credential settings.
' Others use ConectaLe with the shared CoN, MyCommand, MyAdapter and MyData, or hand the SQL to
' CrearVarios. Payments flow through Inst_AddEdit_PagosNew, which may reuse a free ispagos row
' chosen by ObtenerPagoLibreInReuso; Inst_Borrar_Pago blanks a row so that it qualifies for such
' reuse.
Imports System.Web
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports zxing
Partial Module ModMain

    ''' <summary>
    ''' Looks up the credit id and currency id for the supplier at the given search index. When the
    ''' currency id is nonzero, it converts the amount into that currency, then applies it through
    ''' Inst_AbonarDevolverDeudaSupplierDocs, dated with the till date from Main.LblFecaja. UpDown
    ''' is passed through unchanged. Returns False when the lookup yields fewer than two values,
    ''' when the credit id is not positive, or when the apply call reports failure.
    ''' </summary>
    Friend Function AbonarDeudaSupplierSinNroLyo(ByVal nidproveedor As Integer, ByVal nindiceBusqueda As Integer, ByVal NmontoDeuda As Double, ByVal ntasaCambio As Double, ByVal UpDown As Boolean) As Boolean
        Dim Resultado As Boolean = False

        'verifica en que indice esta el recibo de pago para abona
        Dim ResbusqLyo() As Integer = DevIDCreditoSupplierAndMoneda(nidproveedor, nindiceBusqueda)

        ' The lookup must return both the credit id (index 0) and the currency id (index 1); a
        ' shorter array means no usable credit, so nothing is applied.
        If ResbusqLyo.Length > 1 Then
            Dim Idcredit As Integer = ResbusqLyo(0)
            ' A currency id of 0 is treated below as the base currency: no rate lookup and no
            ' division take place.
            Dim IdMoneda As Byte = CByte(ResbusqLyo(1))
            If Idcredit > 0 Then
                ' A caller-supplied nonzero rate is used as given. A zero rate for a foreign
                ' currency first falls back to the rate stored with the credit document, then to
                ' today's collection rate for that currency.
                If ntasaCambio = 0R And IdMoneda > 0 Then
                    ntasaCambio = DevTasaCambioSupplierOriginal(Idcredit)

                    'Si lo deja en cero, la tasa del documento, trato de cargar la tasa de cambio de hoy.
                    If ntasaCambio = 0R Then
                        ntasaCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(IdMoneda))
                    End If
                End If
                Dim montoCalculado As Double = NmontoDeuda
                ' For example, an amount of 3650 at a rate of 36.5 becomes 100 in the credit's
                ' currency, rounded by My_Formati to DecTot decimals. If both fallbacks still
                ' leave the rate at 0, the amount is applied unconverted.
                If IdMoneda > 0 And ntasaCambio > 0R Then
                    montoCalculado = My_Formati(NmontoDeuda / ntasaCambio, DecTot, 0)
                End If

                'abona el nuevo monto que le deje disponible
                If Inst_AbonarDevolverDeudaSupplierDocs(Idcredit, montoCalculado, Main.LblFecaja.Text, UpDown) = True Then
                    Resultado = True

                End If
            End If
        End If

        Return Resultado
    End Function

    ''' <summary>
    ''' Removes the single deudasupplierlist row keyed by lyo; the return value is whatever
    ''' CrearVarios reports for mode 1.
    ''' </summary>
    Friend Function BorraDeudaSupplier(ByVal iddeudaRegitro As Integer) As Boolean
        Dim Str As Object
        Str = "delete from deudasupplierlist where lyo=" & iddeudaRegitro

        Return CrearVarios(Str, 1)

    End Function

    ''' <summary>
    ''' True when any payment in paysinvoice points at this order. A failed connection or query
    ''' also returns True.
    ''' </summary>
    Friend Function VerificarSiHayPagosVinculadosaReferencia(ByVal Nrefe As Integer) As Boolean
        'Verifica que no haya pagos vinculados a este documento para poder eliminarlo
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            ' Reporting True here makes a caller that deletes only on False keep the document when
            ' the database cannot be reached.
            Return True
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Only whether any row exists matters; the selected column's value is never read.
            MyCommand.CommandText = "select pays_vinculoidpay from paysinvoice where pays_idpedidodoc=" & Nrefe
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                Dim ExisteRegistro As Boolean = False
                If MyData.Rows.Count > 0 Then
                    ExisteRegistro = True
                End If
                ' The shared CoN is closed on both the success path and the exception path before
                ' returning, so the next ConectaLe caller does not inherit an open connection.
                CN_Close(CoN)
                Return ExisteRegistro
            Catch ex As Exception
                CN_Close(CoN)
                Return True
            End Try
        End If
    End Function

    ''' <summary>
    ''' Counts withholding rows in peislr, pivva and retmcpal tied to the document, using one
    ''' connection for all three. An id of 0 or less skips every query and returns False, and
    ''' any exception returns True.
    ''' </summary>
    Friend Function VerificarSiHayRetencionesVinculadosaReferencia(ByVal iddocmento As Integer) As Boolean
        'declarando mis variables de uso general
        Dim nExiste As Boolean
        ' Rows from all three tables are summed into this counter; a single matching row anywhere
        ' is enough for a True result.
        Dim HayRef As Integer = 0   'este vare indicara si hay retenciones vinculadas al documento
        Try
            nExiste = False
            Dim my_ConStrGlobal As New MySqlConnectionStringBuilder 'Instarciar un constructor de cadena
            ' With lee asignamos las propiedades de conexion a selvitix
            With my_ConStrGlobal
                .Server = Ser_localHost
                .Database = DBGlobal
                .UserID = UserDordaBexRoot
                .Password = PassDordaBexRoot
                ' The connection timeout is 240 seconds, the same value used by the other
                ' connection builders in this module.
                .ConnectionTimeout = 240
            End With

            'llamando selvitix para ver si hay retenciones vinculadas
            Using my_ConG As New MySqlConnection(my_ConStrGlobal.ToString)
                ' The connection opens before the id check, so with an id of 0 an unreachable
                ' server still lands in the Catch and returns True.
                my_ConG.Open() 'abriendo momentaneamente la conexion con selvitix
                If iddocmento > 0 Then
                    Dim st3 As String = "peempty=" & iddocmento
                    ' Rows whose pename is ANULADO are excluded, so only withholdings that are not
                    ' cancelled count against the document.
                    Dim Sql3 As String = "select peempty from peislr where " & st3 & " and pename<>'ANULADO'"
                    Dim Cmd3 As New MySqlCommand(Sql3, my_ConG)
                    Using dataReader As MySqlDataReader = Cmd3.ExecuteReader()
                        While dataReader.Read
                            HayRef = HayRef + 1
                        End While
                    End Using
                End If

                If iddocmento > 0 Then
                    Dim st3 As String = "piempty=" & iddocmento
                    ' Every column is selected here, but only the row count is used; piname plays
                    ' the same ANULADO filter role.
                    Dim Sql3 As String = "select * from pivva where " & st3 & " and piname<>'ANULADO'"
                    Dim Cmd3 As New MySqlCommand(Sql3, my_ConG)
                    Using dataReader As MySqlDataReader = Cmd3.ExecuteReader()
                        While dataReader.Read
                            HayRef = HayRef + 1
                        End While
                    End Using
                End If

                If iddocmento > 0 Then
                    ' In retmcpal the document id is matched against the pesite column, unlike the
                    ' empty-named columns used in the two tables above.
                    Dim st3 As String = "pesite=" & iddocmento
                    Dim Sql3 As String = "select pesite from retmcpal where " & st3 & " and pename<>'ANULADO'"
                    Dim Cmd3 As New MySqlCommand(Sql3, my_ConG)
                    Using dataReader As MySqlDataReader = Cmd3.ExecuteReader()
                        While dataReader.Read
                            HayRef = HayRef + 1
                        End While
                    End Using
                End If

                my_ConG.Close() 'cerrando momentaneamente la conexion con selvitix
            End Using

            If HayRef > 0 Then
                nExiste = True
            End If

            Return nExiste
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Inserts one VENTAS row and returns True only when the insert executes. Text values have
    ''' single quotes stripped, are cut with Left to fixed lengths, and are then escaped. The whole
    ''' statement is built before the connection opens, so a Nothing in fcajas, fvende or another
    ''' Replace-ed string throws to the caller instead of being retried.
    ''' </summary>
    Public Function Inst_int_Ventas(ByVal fpedid As Integer, ByVal fdoc As String, ByVal fcontrol As String, ByVal fnafect As String, ByVal fechavende As String, ByVal ftipo As String, ByVal fhora As String, ByVal clId As Integer, ByVal clname As String, ByVal clrif As String,
                                    ByVal cldir As String, ByVal cltel As String, ByVal msgonFct As String, ByVal fcostot As Double, ByVal ftotal As Double, ByVal fpdesc As Double, ByVal fprec As Double, ByVal fbase1 As Double, ByVal fbase2 As Double, ByVal fbase3 As Double,
                                    ByVal fbase4 As Double, ByVal fexento As Double, ByVal GastosReembolsables As Double, ByVal fiva1 As Double, ByVal fiva2 As Double, ByVal fiva3 As Double, ByVal fvaliva1 As Double, ByVal fvaliva2 As Double, ByVal fvaliva3 As Double, ByVal fbase1T As Double, ByVal fbase2T As Double, ByVal fbase3T As Double, ByVal fbase4T As Double, ByVal fexentoT As Double, ByVal fTotalThirds As Double,
                                    ByVal fdesc As Double, ByVal frec As Double, ByVal FTotCredit As Double, ByVal FtcambioA As Double, ByVal fcondicion As String, ByVal fvencimiento As String, ByVal ftransporte As String, ByVal fidvende As Integer, ByVal fvende As String, ByVal fcajas As String,
                                    ByVal fcodetipo As String, ByVal fserialprinter As String, ByVal fcobros As Double, ByVal EntroenCaja As Integer, ByVal Fimport As Integer,
                                    ByVal fuuid As String, ByVal fcheckpos As Integer, ByVal Fmonel As String, ByVal fechaPayCredit As String, ByVal TaxIGTF As Double, ByVal BsPropina As Double, ByVal fpropina2 As Double, ByVal Nestation As String, ByVal Noperador As String, ByVal idnamethirds As Integer) As Boolean


        ' These locals supply fixed values: xf1 and xf2 fill fempty2 and fempty3, statuscoin fills
        ' fmonid, insertDate leaves fnumret empty, and fretiva (0.0) goes to fncd.
        Dim xf1 As Double = 0.0
        Dim xf2 As Double = 0.0
        Dim statuscoin As Integer = 0
        Dim insertDate As String = ""
        Dim fretiva As Double = 0.0
        'Inserta la venta
        Dim str As String = "INSERT INTO VENTAS(fpedid,fnumero,fnfact2,fnafec,fdate,ftipo,fhora,fclienteid,fclienten,fclienterif,fclientedir,fclientetele,fmensaje," _
            & "fcostot,ftotal,fpdesc,fprec,fbase1,fbase2,fbase3,fbase4,fexento,fiva1,fiva2,fiva3," _
            & "fvaliv1,fvaliv2,fvaliv3,fbase1t,fbase2t,fbase3t,fbase4t,fexentot,ftotalthirds,fotrimp,fdescuento,frecargo,fameri,fche,fncd,fpco,fcondicion,fvencimiento,ftransporte,fidvende,fvende,fcajas,fuser,fequipo,fcodetipo,ffctcontrol,fempty,fcobros,fretiva,fretpago1,fretis,fespec,facumul,fmonid,fretisrl,fnumret,fmoneda,fdatea,fdetallepago,fexport,fuuid,fcheckpos,fdatepago,fpropina2,idnamethirds,fempty2,fempty3) " _
            & "VALUES(" & Val(fpedid) & ",'" & MySqlHelper.EscapeString(If(fdoc, "")) & "','" & MySqlHelper.EscapeString(If(fcontrol, "")) & "','" & MySqlHelper.EscapeString(If(fnafect, "")) & "','" & FechaFormatedYMD(fechavende) & "','" & MySqlHelper.EscapeString(If(ftipo, "")) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(fhora, 10)) & "'," & Val(clId) _
            & ",'" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(clname, "'", ""), 140)) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(clrif, "'", ""), 22)) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(cldir, "'", ""), 200)) &
            "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(cltel, "'", ""), 70)) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(msgonFct, "'", ""), 100)) & "'," _
            & PrepararMontosDBLparaDB(fcostot) & "," & PrepararMontosDBLparaDB(ftotal) & "," & PrepararMontosDBLparaDB(fpdesc) _
            & "," & PrepararMontosDBLparaDB(fprec) & "," & PrepararMontosDBLparaDB(fbase1) & "," & PrepararMontosDBLparaDB(fbase2) & "," & PrepararMontosDBLparaDB(fbase3) & "," _
            & PrepararMontosDBLparaDB(fbase4) & "," & PrepararMontosDBLparaDB(fexento) & "," & PrepararMontosDBLparaDB(fiva1) & "," & PrepararMontosDBLparaDB(fiva2) & "," & PrepararMontosDBLparaDB(fiva3) & "," _
            & PrepararMontosDBLparaDB(fvaliva1) & "," & PrepararMontosDBLparaDB(fvaliva2) & "," & PrepararMontosDBLparaDB(fvaliva3) & "," _
            & PrepararMontosDBLparaDB(fbase1T) & "," & PrepararMontosDBLparaDB(fbase2T) & "," & PrepararMontosDBLparaDB(fbase3T) & "," & PrepararMontosDBLparaDB(fbase4T) &
            "," & PrepararMontosDBLparaDB(fexentoT) & "," & PrepararMontosDBLparaDB(fTotalThirds) & "," & PrepararMontosDBLparaDB(GastosReembolsables) & "," & PrepararMontosDBLparaDB(fdesc) & "," & PrepararMontosDBLparaDB(frec) & "," _
            & PrepararMontosDBLparaDB(FtcambioA) & "," & EntroenCaja & "," & PrepararMontosDBLparaDB(fretiva) & "," & PrepararMontosDBLparaDB(FTotCredit) & ",'" & MySqlHelper.EscapeString(If(fcondicion, "")) & "','" & MySqlHelper.EscapeString(If(fvencimiento, "")) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(ftransporte, "'", ""), 20)) & "','" & Val(fidvende) _
            & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(fvende, "'", ""), 70)) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(fcajas.Replace("'", ""), 6)) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Noperador, 50)) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Nestation, 50)) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(fcodetipo, 4)) & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(fserialprinter, "'", ""), 20)) _
            & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(lAZz, 12)) & "'," & PrepararMontosDBLparaDB(fcobros) & ",0,0,0," _
            & PrepararMontosDBLparaDB(TaxIGTF) & "," & PrepararMontosDBLparaDB(BsPropina) & "," & statuscoin & ",'" & FechaFormatedYMD(DateDefault) & "','" & insertDate & "','" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Fmonel, 5)) &
            "','" & FechaFormatedYMD(fechavende) & "',SHA2(CONCAT(fpedid, '_', ftotal), 256)," & Fimport & ",'" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(fuuid, 100)) & "'," & fcheckpos & ",'" & FechaFormatedYMD(fechaPayCredit) & "'," & PrepararMontosDBLparaDB(fpropina2) & "," & idnamethirds & "," & PrepararMontosDBLparaDB(xf1) & "," & PrepararMontosDBLparaDB(xf2) & ")"
        Dim contador As Byte = 0
        Dim Resp As Boolean
        Dim my_ConStrGlobal As New MySqlConnectionStringBuilder 'Instarciar un constructor de cadena
        ' With lee asignamos las propiedades de conexion a selvitix

        With my_ConStrGlobal
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            .ConnectionTimeout = 240
        End With

        ' The insert is tried at most twice. After the first failure the error is logged, the
        ' ErrorProcesos dialog is shown, and there is a 2-second pause before the retry; a second
        ' failure leaves the loop with False.
        Do
            Resp = False
            Try
                Using my_ConG As New MySqlConnection(my_ConStrGlobal.ToString)
                    my_ConG.Open()
                    Dim my_Command As New MySqlCommand(str, my_ConG)
                    my_Command.ExecuteNonQuery()
                    my_ConG.Close()
                    Resp = True
                End Using
            Catch ex As Exception
                contador = contador + 1
                Errores_locales("", ex.Message, "")

            End Try
            If Resp = True Then
                Exit Do
            End If
            ' A success has already exited the loop above, so reaching this point with contador
            ' equal to 1 means exactly one failure so far, which earns the single retry.
            If contador <> 1 Then
                Exit Do
            End If
            ErrorProcesos.DibujarProceso(0, "Creando registro en Base de datos")
            ' ShowDialog blocks until the user closes the dialog; only then does the pause start
            ' and the insert run again.
            ErrorProcesos.ShowDialog()
            System.Threading.Thread.Sleep(2000)
        Loop
        Return Resp
    End Function

    ''' <summary>
    ''' Adds one inproducts row for a product movement tied to an order, with no retry. Any database
    ''' exception is swallowed and reported as False. idescribe must not be Nothing, because its
    ''' Replace runs before the Try.
    ''' </summary>
    Public Function Inst_Ingresso_itemsINOut(ByVal icode As String, ByVal idate As String, ByVal idescribe As String, ByVal iqty As Double, ByVal idoc_pedido As Integer) As Boolean

        Dim str As String = "INSERT INTO inproducts(icode,idate,idescribe,iqty,idoc_pedido) " _
        & "VALUES('" & MySqlHelper.EscapeString(If(icode, "")) & "','" & FechaFormatedYMD(idate) & "','" & MySqlHelper.EscapeString(idescribe.Replace("'", "")) & "'," & PrepararMontosDBLparaDB(iqty) & "," & idoc_pedido & ")"

        Dim my_ConStrGlobal As New MySqlConnectionStringBuilder 'Instarciar un constructor de cadena
        ' With lee asignamos las propiedades de conexion a selvitix
        With my_ConStrGlobal
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            .ConnectionTimeout = 240
        End With

        Dim Resp As Boolean = False
        Try
            Using my_ConG As New MySqlConnection(my_ConStrGlobal.ToString)
                my_ConG.Open()
                Dim my_Command As New MySqlCommand(str, my_ConG)
                my_Command.ExecuteNonQuery()
                my_ConG.Close()
                Resp = True
            End Using
        Catch ex As Exception

        End Try
        Return Resp
    End Function

    ''' <summary>
    ''' Finds payment rows with sfree=0 and sidped=0, that is, rows not linked to any order. Returns
    ''' one of their sidpayme values, or 0 when there are none or the query fails.
    ''' </summary>
    Private Function ObtenerPagoLibreInReuso() As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select sidpayme from ispagos WHERE sfree=0 and sidped=0"
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                Dim idPayInreuso As Integer = 0
                Dim CantRows As Integer = MyData.Rows.Count
                If CantRows > 0 Then
                    Dim IndiceSeleccionado As Integer = 0
                    If CantRows > 1 Then
                        ' With several free rows the index comes from GenerarNumeroAleatorioEntre
                        ' starting at 1, so row 0 is chosen only when it is the single free row.
                        IndiceSeleccionado = GenerarNumeroAleatorioEntre(1, CantRows - 1)
                    End If
                    idPayInreuso = Val(MyData.Rows(IndiceSeleccionado).Item("sidpayme").ToString)
                End If
                CN_Close(CoN)
                Return idPayInreuso
            Catch ex As Exception
                CN_Close(CoN)
                Return 0
            End Try
        End If
    End Function

    'AddEdit un pago
    Public Function Inst_AddEdit_PagosNew(ByVal ntrans As Boolean, ByVal sidpayme As Integer, ByVal sidped As Integer, ByVal stipoDocumento As Byte, ByVal sidvinccpay As Byte, ByVal stipopago As Byte, ByVal smoneda As Byte, ByVal smontoa As Double, ByVal smontob As Double, ByVal stcambio As Double,
                                         ByVal sambito As Boolean, ByVal sdatepayme As String, ByVal sdatepay As String, ByVal sstatuspayme As Boolean, ByVal sdebehaber As Boolean, ByVal siIgtf As Byte, ByVal sref As String, ByVal stime_reg As String, ByVal sidbank As Byte, ByVal sidbankget As Byte, ByVal sdeta As String, ByVal sdetb As String, ByVal sphone As String,
                                         ByVal socupado As Byte, ByVal sPagoCertificado As Boolean, ByVal sidcomplent As Integer, ByVal sidrelation As Integer, ByVal susurio As String, ByVal sidequipo As Integer) As Boolean

        ' An invalid payment date is replaced with the till date, while an invalid sdatepay gets
        ' DateDefault instead; FechaFormatedYMD therefore always receives a parseable date.
        If Not IsDate(sdatepayme) Then
            'Si la fecha es errada, asigno la fecha de hoy.
            sdatepayme = Main.LblFecaja.Text
        End If

        If Not IsDate(sdatepay) Then
            'Si la fecha es errada, asigno la fecha por defecto.
            sdatepay = DateDefault
        End If
        ' A new payment without an id first claims a free row; switching ntrans to True turns the
        ' statement below into an UPDATE of that row instead of an INSERT.
        If ntrans = False And sidpayme = 0 Then
            Dim pagoReusable As Object = ObtenerPagoLibreInReuso()
            If pagoReusable > 0 Then
                sidpayme = pagoReusable
                ntrans = True
            End If
        End If

        ' Some parameters go to columns with other names: siIgtf to scontar, socupado to sfree,
        ' sPagoCertificado to sinborrable and stipoDocumento to stipodoc. Booleans concatenate as
        ' True/False, which MySQL reads as the TRUE/FALSE literals, 1 and 0.
        Dim str As String = "INSERT INTO ispagos(sidped,sidvinccpay,stipopago,smoneda,smontoa,smontob,stcambio,sambito,sdatepayme,sdatepay,sstatuspayme,sdebehaber,scontar,sref,stime_reg,sidbank,sidbankget,sdeta,sdetb,sphone,sfree,sinborrable,stipodoc,sidcomplent,sidrelation,suser,sidequipo)" _
            & " VALUES(" _
                & sidped & "," _
                & sidvinccpay & "," _
                & stipopago & "," _
                & smoneda & "," _
                & PrepararMontosDBLparaDB(smontoa) & "," _
                & PrepararMontosDBLparaDB(smontob) & "," _
                & PrepararMontosDBLparaDB(stcambio) & "," _
                & sambito & ",'" _
                & FechaFormatedYMD(sdatepayme) & "','" _
                & FechaFormatedYMD(sdatepay) & "'," _
                & sstatuspayme & "," _
                & sdebehaber & "," _
                & siIgtf & ",'" _
                & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(sref, "'", ""), 20)) & "','" _
                & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(stime_reg.Trim, "'", ""), 8)) & "'," _
                & sidbank & "," _
                & sidbankget & ",'" _
                & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(sdeta, "'", ""), 20)) & "','" _
                & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(sdetb, "'", ""), 20)) & "','" _
                & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(sphone, "'", ""), 12)) & "'," _
                & socupado & "," _
                & sPagoCertificado & "," _
                & stipoDocumento & "," _
                & sidcomplent & "," _
                & sidrelation & ",'" _
                & MySqlHelper.EscapeString(If(susurio, "")) & "'," _
                & sidequipo _
            & ")"

        ' The INSERT text above is always built but is discarded here in favour of an UPDATE that
        ' sets the same fields on the row whose sidpayme matches.
        If ntrans Then
            str = "UPDATE ispagos SET sidped=" & sidped & ",sidvinccpay=" & sidvinccpay & ",stipopago=" & stipopago & ",smoneda=" & smoneda & ",smontoa=" & PrepararMontosDBLparaDB(smontoa) & ",smontob=" & PrepararMontosDBLparaDB(smontob) & ",stcambio=" & PrepararMontosDBLparaDB(stcambio) & ",sambito=" & sambito & ",sdatepayme='" & FechaFormatedYMD(sdatepayme) & "',sdatepay='" & FechaFormatedYMD(sdatepay) & "',sstatuspayme=" & sstatuspayme & ",sdebehaber=" & sdebehaber & ",scontar=" & siIgtf _
             & ",sref='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(sref, "'", ""), 20)) & "',stime_reg='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(stime_reg.Trim, "'", ""), 8)) & "',sidbank=" & sidbank & ",sidbankget=" & sidbankget & ",sdeta='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(sdeta, "'", ""), 20)) & "',sdetb='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(sdetb, "'", ""), 20)) & "',sphone='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Replace(sphone, "'", ""), 12)) _
             & "',sfree=" & socupado & ",sinborrable=" & sPagoCertificado & ",stipodoc=" & stipoDocumento & ",sidcomplent=" & sidcomplent & ",sidrelation=" & sidrelation & ",suser='" & MySqlHelper.EscapeString(If(susurio, "")) & "',sidequipo=" & sidequipo _
             & " WHERE sidpayme=" & sidpayme
        End If

        ' The outcome is exactly CrearVarios' result with mode 0.
        If CrearVarios(str, 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    'Actualizar pago por ID del pedido
    Public Function Inst_Marcar_PagosPorPedidos(ByVal sIDped As Integer, ByVal sdatepayme As String, ByVal sStatusPayMe As Boolean, ByVal stipoDocumento As Byte) As Boolean
        ' Only an empty string is replaced by DateDefault; unlike Inst_AddEdit_PagosNew, a
        ' non-empty invalid date is passed to FechaFormatedYMD as is.
        If sdatepayme = "" Then
            sdatepayme = DateDefault
        End If
        ' Updates every payment of that order and document type in one statement, setting the same
        ' status and date on all of them.
        Dim str As String = "UPDATE ispagos SET sstatuspayme=" & sStatusPayMe & ",sdatepayme='" & FechaFormatedYMD(sdatepayme) & "' WHERE sidped=" & sIDped & " and stipodoc=" & stipoDocumento
        If CrearVarios(str, 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    'Actualiza pagos se reatan pagos a un pedido
    Public Function Inst_Revincular_PagosNew(ByVal sidpayme As Integer, ByVal sidped As Integer, ByVal sdatepayme As String) As Boolean
        ' Moves one payment to another order and resets its payment date; no date validation is
        ' done before formatting.
        Dim str As String = "UPDATE ispagos SET sidped=" & sidped & ",sdatepayme='" & FechaFormatedYMD(sdatepayme) & "' WHERE sidpayme=" & sidpayme
        If CrearVarios(str, 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    'Eliminar un pago
    Public Function Inst_Borrar_Pago(ByVal sIDpayMe As Integer, ByVal stipoDocumento As Byte) As Boolean
        ' The payment is overwritten rather than deleted. Setting sidped to 0 and sfree to 0
        ' matches the filter in ObtenerPagoLibreInReuso, so the row can be reused by the next new
        ' payment. The empty date strings fail IsDate, so sdatepayme becomes the till date and
        ' sdatepay becomes DateDefault.
        Dim Resultado As Boolean = Inst_AddEdit_PagosNew(True, sIDpayMe, 0, 0, 0, 0, 0, 0, 0, 0, False, "", "", False, False, 0, "", "",
            0, 0, "", "", "", 0, False, 0, 0, "", 0)
        Return Resultado
    End Function
End Module
