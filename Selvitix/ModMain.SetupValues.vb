' Loads the company settings row of fijos (hdecov=10) into module-level globals, checks the stored
' database version and runs upgrades, and holds small helpers for dates, folder checks, lookups
' and commissions. CargarSetupValues fills the globals, then calls PrepararFormatosdePaises,
' ReCargarTasasdeCambio and RePararCositas in that order; the last one uses the holddbname list
' read from the same row. The lookup methods and Hist_MoveSaves share the module-level CoN,
' MyCommand, MyAdapter and MyData: ConectaLe opens the connection and CN_Close releases it, so two
' of these calls must not run at once. Hist_MoveSaves sends each Moveproducts row through
' AfectaHistoricList, which appends it to a text file under Data\inh\.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Selvitix.ManejoData
Imports System.Management


Partial Module ModMain

    ''' <summary>
    ''' Copies every Moveproducts row into the Data\inh\ files. If ConectaLe fails, Exit Function
    ''' returns the default False. Otherwise the result is True once the loop finishes, even when
    ''' some appends failed, because AfectaHistoricList catches its own file errors.
    ''' </summary>
    Friend Function Hist_MoveSaves() As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If

        ' Creates the folder first so the Append opens in AfectaHistoricList do not fail on a
        ' missing directory.
        If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString + EmpFolder + "Data\inh\") = False Then My.Computer.FileSystem.CreateDirectory(RutaMain.ToString + EmpFolder + "Data\inh\")

        ' A new table is needed because MyAdapter and MyCommand are shared; filling the old table
        ' could mix in rows from an earlier query.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM Moveproducts"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim conte As Integer = 0
            If MyData.Rows.Count > 0 Then
                Dim ij As Integer
                For ij = 0 To MyData.Rows.Count - 1
                    ' Builds one tab-separated line: date, document, description, quantity, cost
                    ' rounded to DecTot decimals, currency, link, mprser, final stock, a literal
                    ' "*" and Val of mdocinternal. Val gives 0 for non-numeric text and 12 for
                    ' "12x". A cost that CDbl cannot convert raises an exception, which stops the
                    ' loop and returns False.
                    Dim ladata7a As String = FechaFormatedCustomFromYMD(MyData.Rows(ij).Item("mdate").ToString) + vbTab + MyData.Rows(ij).Item("mdoc").ToString + vbTab + MyData.Rows(ij).Item("mdescribe").ToString + vbTab + Reemplazardecimales(MyData.Rows(ij).Item("mcantidad").ToString) + vbTab + My_Formati(CDbl(Reemplazardecimales(MyData.Rows(ij).Item("mcosto").ToString)), DecTot, 1) + vbTab + MyData.Rows(ij).Item("mmoney").ToString + vbTab + MyData.Rows(ij).Item("mlink").ToString + vbTab + MyData.Rows(ij).Item("mprser").ToString + vbTab + Reemplazardecimales(MyData.Rows(ij).Item("mexistefinal").ToString) + vbTab + "*" + vbTab & Val(MyData.Rows(ij).Item("mdocinternal").ToString)
                    ' mprser is passed as the type, so rows whose mprser is 1 go to the
                    ' "s"-prefixed file.
                    If AfectaHistoricList(MyData.Rows(ij).Item("mcode").ToString, ladata7a, Val(MyData.Rows(ij).Item("mprser").ToString)) Then
                        conte += 1
                    End If
                Next
            End If
            ' The connection is closed on both the success and the failure path, so the shared CoN
            ' is free for the next caller.
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends one line to a file whose name is built from an optional "s" (when itipo is 1), the
    ''' upper-cased code, the last four characters of Main.LblFecaja.Text and ".d3x". For example,
    ''' code "ab7", itipo 1 and a label ending "9876" give "sAB79876.d3x". Each call reopens the
    ''' file in Append mode, so lines build up across runs. File number 1 is fixed, so no other
    ''' FileOpen on number 1 may be open at the same time.
    ''' </summary>
    Private Function AfectaHistoricList(ByVal elcode As String, ByVal ladat6a As String, ByVal itipo As Short) As Boolean

        Try
            Dim mdinh As String = ""
            If itipo = 1 Then mdinh = "s"
            FileOpen(1, RutaMain.ToString + EmpFolder + "Data\inh\" + mdinh + elcode.ToUpper + Right(Main.LblFecaja.Text, 4) + ".d3x", OpenMode.Append, OpenAccess.ReadWrite, OpenShare.Shared)
            PrintLine(1, ladat6a)
            FileClose(1)

            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Parses with CDate under the current culture and returns year-month-day joined by dashes,
    ''' with month and day padded to two digits (month 3 becomes "03"). Text that CDate rejects is
    ''' returned unchanged.
    ''' </summary>
    Friend Function FechaFormatedYMD(ByVal nfecha As String) As String
        Dim nvafecha As String
        Try
            Dim nva As Date = CDate(nfecha)
            ' The year is not padded here, unlike FechaFormatedCustomFromYMD, which pads it to
            ' four digits.
            Dim aniox As String = CStr(nva.Year)
            Dim mesxd As String = Format((nva.Month), "00")
            Dim dia As String = Format((nva.Day), "00")
            nvafecha = aniox + "-" + mesxd + "-" + dia
        Catch ex As Exception
            nvafecha = nfecha
        End Try
        Return nvafecha
    End Function

    ''' <summary>
    ''' Returns a slash-separated date whose order depends on EF_fechas applied to a fixed probe
    ''' string: True puts the month first, False puts the day first. Text that CDate rejects is
    ''' returned unchanged.
    ''' </summary>
    Friend Function FechaFormatedCustomFromYMD(ByVal nfecha As String) As String
        Dim nvafecha As String
        Try
            Dim nva As Date = CDate(nfecha)
            Dim mesxd As String = Format((nva.Month), "00")
            Dim dia As String = Format((nva.Day), "00")
            Dim aniox As String = Format((nva.Year), "0000")

            Dim sep As String = "/"
            Dim nvadate As String
            If EF_fechas("28/01/2013") = True Then
                nvadate = mesxd + sep + dia + sep + aniox
            Else
                nvadate = dia + sep + mesxd + sep + aniox
            End If


            ' Two-digit day and month plus a four-digit year make exactly 10 characters, so Left
            ' keeps the whole string.
            nvafecha = Left(nvadate, 10)
        Catch ex As Exception
            nvafecha = nfecha
        End Try
        Return nvafecha
    End Function

    ''' <summary>
    ''' Text that IsDate already accepts is returned untouched. Otherwise the text is split into
    ''' pieces taken as day, month and year, and they are rejoined as day/month/year. If a piece is
    ''' missing, the catch returns Main.LblFecaja.Text instead.
    ''' </summary>
    Friend Function FechaFormatedFixStrToDate(ByVal nfecha As String) As String
        Dim nvafecha As String = nfecha
        If IsDate(nfecha) = False Then
            Try
                ' The added "/" ensures at least two pieces for any input, so the UBound check
                ' passes. With only two pieces, tlf(2) throws: "abc" becomes "abc/" and splits
                ' into "abc" and "", then the catch returns the label text. An empty input takes
                ' the same path.
                nfecha = Replace(nfecha + "/", "-", "/")
                Dim tlf() As String
                tlf = Split(nfecha, "/")
                If UBound(tlf) > 0 Then
                    Dim mesxd As String = Format(tlf(1), "00")
                    Dim dia As String = Format(tlf(0), "00")
                    Dim aniox As String = Format(tlf(2), "0000")

                    Dim sep As String = "/"
                    Dim nvadate As String
                    nvadate = dia + sep + mesxd + sep + aniox

                    nvafecha = nvadate
                End If

            Catch ex As Exception
                nvafecha = Main.LblFecaja.Text
            End Try
        End If
        Return nvafecha
    End Function

    ''' <summary>
    ''' Returns True only when VlocinfNK.CheckRutaWrite passes and a probe file can be written to
    ''' and then deleted from RutaLocal.
    ''' </summary>
    Friend Function Working_Local() As Boolean
        Dim wvloc As New InternosInst.VlocinfNK
        If wvloc.CheckRutaWrite = True Then
            If Working_StNetworks(RutaLocal.ToString) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes a probe file named mdruta plus "1.1.35.txt", then deletes it. mdruta is joined by
    ''' plain concatenation, so it must already end with a path separator. The result is True only
    ''' if the delete succeeds. A write or delete error gives False, and if the file is not found
    ''' after writing, the function reaches its end and returns the default False.
    ''' </summary>
    Friend Function Working_StNetworks(ByVal mdruta As String) As Boolean
        Try
            Dim cdr As String = mdruta + "1.1.35.txt"
            FileOpen(1, cdr, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString + " " + Today.Date + "  " + mdruta + " 1.1.35")
            FileClose(1)
            If My.Computer.FileSystem.FileExists(cdr) Then
                Try
                    My.Computer.FileSystem.DeleteFile(cdr)
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Reads hdbmysqlversion from the settings row using a 240-second connection timeout; if
    ''' several rows match, the last one wins. At or below 0, or above 241, a message is shown and
    ''' End closes the application. Values from 217 to 240 run ActualizarBasedeDatos and return its
    ''' result, and exactly 241 returns True with no upgrade. For example, 230 passes both range
    ''' checks and returns ActualizarBasedeDatos(230); 200 shows the message about needing an
    ''' earlier update and ends the application.
    ''' </summary>
    Friend Function VerificarVerDB() As Boolean
        Dim infocist As New MySqlConnectionStringBuilder
        infocist.Server = Ser_localHost
        infocist.Database = DBGlobal
        infocist.UserID = UserDordaBexRoot
        infocist.Password = PassDordaBexRoot
        infocist.ConnectionTimeout = 240

        With infocist
            Dim mostrar As Boolean = False
            ' If no row matches, vdb stays 0, which leads to the missing-database branch.
            Dim vdb As Integer = 0
            Dim nvie As Short = 0
' On the first connection failure, TestConnections runs and the whole read is retried once; a
' second failure returns False.
ProcesoD3:
            Try
                Using conxml As New MySqlConnection(.ToString)
                    conxml.Open()
                    Dim query2 As String = "select hdbmysqlversion from fijos where hdecov=10"
                    Dim command As MySqlCommand = New MySqlCommand(query2, conxml)
                    Using reader As MySqlDataReader = command.ExecuteReader
                        While reader.Read
                            vdb = reader.GetInt32("hdbmysqlversion")
                        End While
                        conxml.Close()
                        conxml.Dispose()
                    End Using
                End Using
            Catch ex As Exception
                If nvie = 0 Then
                    TestConnections()
                    nvie += 1
                    GoTo ProcesoD3
                End If
                Return False
            End Try

            ' End stops the whole application at once, so in these branches callers never get back
            ' control or a False value.
            If vdb <= 0 Then
                MsgBox("No se encuentra la Base de Datos", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical, "No existe Base de datos")
                End
                Return False
            ElseIf vdb > 241 Then
                MsgBox("¡Debe tener una Versión Superior del Programa a 1.1.35!", MsgBoxStyle.Exclamation, "Incompatibilidad de Base de Datos")
                End
                Return False
            Else
                mostrar = True
                If vdb < 241 Then
                    If vdb < 217 Then
                        MsgBox("Para Actualizar a esta Versión 1.1 es necesario haber actualizado previamente a la versión 1.1.29 o superior", MsgBoxStyle.Exclamation, "Versión incompatible para actualizar a 1.1")
                        mostrar = False
                        End
                        Return False
                    End If
                    Dim afirm As Boolean = ActualizarBasedeDatos(vdb)
                    If afirm = True Then
                        mostrar = True
                    Else
                        mostrar = False
                    End If
                End If
            End If
            Return mostrar
        End With
    End Function

    ''' <summary>
    ''' Fills the module globals from every column of the settings row and returns True only if a
    ''' row was read. Any failure in the open, in the read or in the three follow-up calls shows
    ''' Err.Description in a message box and returns False. Globals already assigned before the
    ''' failure keep their new values.
    ''' </summary>
    Public Function CargarSetupValues() As Boolean
        Dim infocist As New MySqlConnectionStringBuilder
        infocist.Server = Ser_localHost
        infocist.Database = DBGlobal
        infocist.UserID = UserDordaBexRoot
        infocist.Password = PassDordaBexRoot
        infocist.ConnectionTimeout = 240
        With infocist

            Dim lasbd As Boolean = False
            Dim nbdr As String = ""
            Try
                Using conxml As New MySqlConnection(.ToString)
                    conxml.Open()
                    Dim query2 As String = "select * from fijos where hdecov=10"
                    Dim command As MySqlCommand = New MySqlCommand(query2, conxml)
                    Using reader As MySqlDataReader = command.ExecuteReader
                        While reader.Read
                            DecTot = reader.GetInt16("hndect")
                            CoContribuy(reader.GetInt32("htipocontribuye"))
                            Iva1 = reader.GetDouble("hiva1")
                            Iva2 = reader.GetDouble("hiva2")
                            Iva3 = reader.GetDouble("hiva3")
                            Unidadtributaria = reader.GetDouble("hiva4")

                            ' Setting Length to 0 and then calling Append reuses the same
                            ' StringBuilder, so other code holding this object sees the new text.
                            Mone.Length = 0 : Mone.Append(reader.GetString("hfmone1"))
                            MeRetienenIVA = reader.GetDouble("hivareten")
                            VMaxsaldo1 = reader.GetDouble("hvmone2")
                            VMaxsaldo2 = reader.GetDouble("hvmone3")

                            VxConsigna = reader.GetBoolean("hinv18")
                            PvpEnOtraMOneda = reader.GetBoolean("hinv19")
                            ParkCrlMdl = reader.GetBoolean("hse5")
                            yessavepedid = reader.GetBoolean("hse4")
                            PermiteSMS = reader.GetBoolean("hse7")
                            PermiteNTE = reader.GetBoolean("hse8")
                            MdescU = reader.GetBoolean("hse2")
                            exigeVendedorAntesItems = reader.GetBoolean("hse3")
                            LovenDen = reader.GetBoolean("hvende")
                            YesIva = reader.GetBoolean("hinv1")
                            impfindia = reader.GetBoolean("himprire")
                            OtraMonedaFac = reader.GetBoolean("hinv2")
                            SerObl = reader.GetBoolean("hinv3")
                            SinImp = reader.GetBoolean("hinv4")
                            NoCodeRepite = reader.GetBoolean("hinv5")
                            DesactivarCTRS = reader.GetBoolean("hinv6")
                            VenderSinExiste = reader.GetBoolean("hinv9")
                            PredBs2 = reader.GetBoolean("hinv10")
                            exigeClienteVentas = reader.GetBoolean("hinv11")
                            SerIn = reader.GetBoolean("hinv12")
                            ventasEnPerdida = reader.GetBoolean("hinv13")
                            claveendday = reader.GetBoolean("hinv15")
                            YesCupon = reader.GetBoolean("hinv16")
                            SiDifPriceXCaja = reader.GetBoolean("hvacio2")
                            AplicarCompraalFinalizar = reader.GetBoolean("hinv21")
                            ClaveAplicarCompra = reader.GetBoolean("hinv22")
                            LotesInSeccExpired = reader.GetBoolean("hinv23")
                            KeyToFactaCredit = reader.GetBoolean("hinv24")
                            SiTasaCambioxprod = reader.GetBoolean("hinv25")
                            SiDctoGlobalSobreDcTOUni = reader.GetBoolean("hinv28")
                            PermitirMenuTactil = reader.GetBoolean("hinv29")

                            EnvMail = reader.GetBoolean("hinter")
                            EnvMail1 = reader.GetBoolean("hinter2")
                            EnvMail2 = reader.GetBoolean("hinter3")
                            lockerrorinventa = reader.GetBoolean("hse6")


                            KeyVueltoCambio = reader.GetBoolean("hback1")
                            ModBpaid = reader.GetInt32("hinv20")
                            ModVpos = reader.GetInt32("hsilotes")
                            SucurYes = reader.GetInt32("hinv14")
                            SobreGiroMax = reader.GetInt32("hinv17")
                            CuentasEnDivisasShort = reader.GetInt32("hinv30")
                            ApartadosEnDivisasShort = reader.GetInt32("hinv31")

                            ' Any nonzero hinv32 means True; 0 means False.
                            ExigeQtyPiezas = If(reader.GetInt32("hinv32") <> 0, True, False)
                            MOdAduana = reader.GetInt32("hinv33")
                            FilialEYes = reader.GetInt32("hinv34")
                            UsarBiometricFingerKey = reader.GetInt32("hinv35")


                            nMaxdocsaCrdit = reader.GetInt32("hse9")
                            DevItemsYes = reader.GetInt32("hse1")

                            maximodia_afact = reader.GetInt32("hinv7")
                            IlimiteCredit = reader.GetInt32("hinv8")

                            ParamEmailSends.Length = 0 : ParamEmailSends.Append(reader.GetString("hmil"))
                            Max_des = reader.GetDouble("hmasdesc")
                            ' Any nonzero hvacio1 means True.
                            Max_ReC = If(reader.GetDouble("hvacio1") = 0, False, True)
                            CodigoCountryMain = reader.GetInt32("hback2")

                            ExigirRefrenciaINDocs = If(reader.GetInt32("hback3") <> 0, True, False)
                            CodigoEmpresaX = reader.GetInt32("hback4")
                            Dim paiscontry As String = reader.GetString("hcountry")

                            ' A stored code of 1 or less is replaced by the code that
                            ' Prod_listados finds for the hcountry text.
                            If CodigoCountryMain <= 1 Then
                                Dim consult As New Prod_listados
                                Dim solocod As Integer = consult.Dev_Code_Countries_IntegratedINT(paiscontry)
                                CodigoCountryMain = solocod
                            End If
                            ' Every "?" is removed from the company name before it is stored.
                            NombreEmpresa.Length = 0 : NombreEmpresa.Append(Replace(reader.GetString("hempresaf"), "?", ""))
                            RifEmpresa.Length = 0
                            ' A value starting with "%" has that character removed and the rest
                            ' passed through Correo.DesEncriptarCadena; any other value is stored
                            ' as read.
                            If Left(reader.GetString("hregistro"), 1) = "%" Then
                                Dim myC As New Correo
                                RifEmpresa.Append(myC.DesEncriptarCadena(reader.GetString("hregistro").Remove(0, 1)))
                            Else
                                RifEmpresa.Append(reader.GetString("hregistro"))
                            End If

                            DirEmpresa.Length = 0 : DirEmpresa.Append(reader.GetString("hdireccion"))
                            TelEmpresa.Length = 0 : TelEmpresa.Append(reader.GetString("htelefono"))
                            mensajeOtro.Length = 0 : mensajeOtro.Append(reader.GetString("hotros"))
                            MensajeEnFacturayNotas.Length = 0 : MensajeEnFacturayNotas.Append(reader.GetString("hmensaje1"))
                            MensajePre.Length = 0 : MensajePre.Append(reader.GetString("hmensaje2"))
                            MensajeGuiaDespacho.Length = 0 : MensajeGuiaDespacho.Append(reader.GetString("hamensaje3"))
                            MensajeInAlldocsFiscales.Length = 0 : MensajeInAlldocsFiscales.Append(reader.GetString("hmenfiscal1"))
                            MensajeINAlldocs.Length = 0 : MensajeINAlldocs.Append(reader.GetString("hmenfiscal2"))

                            If NombreEmpresa.ToString <> reader.GetString("hempresaf") Then
                                NombreEmpresa.Length = 0 : NombreEmpresa.Append(Replace(reader.GetString("hempresaf"), "?", ""))
                            End If

                            Definecolor(reader.GetInt32("hcolormain"))
                            yessavepedid = reader.GetBoolean("hse4")
                            ManejaLicores = reader.GetBoolean("hse10")

                            ' Values above 1 become 0, so 0 and anything above 1 give False, while
                            ' 1 or a negative value gives True. For example, 5 becomes 0 and gives
                            ' False; -2 gives True.
                            Dim idtienda As Integer = reader.GetInt32("hndecr")
                            If idtienda > 1 Then idtienda = 0
                            TiendaVirtualYes = If(idtienda = 0, False, True)

                            SorteoPromo = reader.GetInt32("hinv26")
                            MaximoMontSorteo = reader.GetInt32("hinv27")

                            ' Keeps the "x"-separated holddbname list for RePararCositas, which
                            ' runs after the reader and connection are closed.
                            nbdr = reader.GetString("holddbname")
                            GarantiaCampo.Length = 0 : GarantiaCampo.Append(reader.GetString("hmonsim"))
                            lasbd = True


                        End While
                        conxml.Close()

                    End Using

                End Using
                ' These run only after a successful read. If no row was read, nbdr is still empty,
                ' so RePararCositas exits at once and nothing is cleared.
                PrepararFormatosdePaises()
                ReCargarTasasdeCambio()
                RePararCositas(nbdr)
                Return lasbd
            Catch ex As Exception
                MessageBox.Show(Err.Description, "Error " & Err.Number, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End Try
        End With
    End Function

    ''' <summary>
    ''' Splits the list on "x" and runs MigrarCuentasxPagarAnteriores for each "01" and
    ''' MigrarPasswordSettings for each "02", in list order. Empty and unknown tokens are skipped,
    ''' and a repeated token runs its migration again. For example, "01x02" runs both migrations,
    ''' then clears holddbname so the next load does not repeat them.
    ''' </summary>
    Public Sub RePararCositas(noptp As String)
        If noptp = "" Then Exit Sub

        Dim tlf() As String
        tlf = Split(noptp, "x")
        Dim k As Integer = 0
        For k = 0 To UBound(tlf)
            Select Case tlf(k)
                Case ""
                Case "01"
                    MigrarCuentasxPagarAnteriores()


                Case "02"
                    MigrarPasswordSettings()

            End Select
        Next

        ' The calling thread pauses for 3000 ms only when CrearVarios reports that the clear
        ' succeeded.
        If CrearVarios("UPDATE fijos SET holddbname='' where hdecov=10", 0) = True Then
            Threading.Thread.Sleep(3000)
            k += 1
        End If
    End Sub

    ''' <summary>
    ''' Returns the upper-cased llinea of the first mlinea row matching the given type and code. It
    ''' returns "" when the connection fails, no row matches or the query raises. The two integers
    ''' are placed into the SQL as text.
    ''' </summary>
    Friend Function DevolverDepartayMarcaSTR(ByVal itipo As Short, ByVal idcode As Integer) As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""

        Try

            MyData = New DataTable


            MyCommand.Connection = CoN
            Dim orderfor As String = ""

            Dim labusq As String = "select llinea from mlinea where ltipolinea=" + CStr(itipo) + " and lcodigo=" + CStr(idcode) + orderfor + ""


            MyCommand.CommandText = labusq
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim algo As String = ""
            If MyData.Rows.Count > 0 Then
                algo = MyData.Rows(0).Item("llinea").ToString.ToUpper
            End If

            CN_Close(CoN)
            Return algo
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reverse lookup: returns the lcodigo for a line name passed as a parameter. It returns 0 when
    ''' there is no match, on any error, or when the stored value is not numeric (Val gives 0).
    ''' </summary>
    Friend Function DevolverDepartayMarcaINT(ByVal itipo As Short, ByVal idcode As String) As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0

        Try

            MyData = New DataTable


            MyCommand.Connection = CoN

            Dim labusq As String = "select lcodigo from mlinea where ltipolinea=" + CStr(itipo) + " and llinea=@plinea"


            MyCommand.CommandText = labusq
            ' The shared MyCommand may still hold parameters from an earlier call, so they are
            ' cleared before @plinea is added.
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@plinea", idcode)
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim algo As Integer = 0
            If MyData.Rows.Count > 0 Then
                algo = Val(MyData.Rows(0).Item("lcodigo").ToString)
            End If

            CN_Close(CoN)
            Return algo
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' idorif chooses the match column: 1 uses scodeint, 2 uses srif with dashes removed, and any
    ''' other value uses sproid. The numeric cases use Val(bfind), so non-numeric input searches for
    ''' 0. In case 2, bfind is compared as given, so it must contain no dashes to match. The
    ''' supplier name from the first returned row is returned, or "" if there is none.
    ''' </summary>
    Friend Function DevolverNombreProveedorSTR(ByVal bfind As String, ByVal idorif As Short) As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""

        Try

            MyData = New DataTable


            MyCommand.Connection = CoN
            Dim algorn As String = " where sproid=" + CStr(Val(bfind))
            If idorif = 1 Then algorn = " where scodeint=" + CStr(Val(bfind))
            If idorif = 2 Then algorn = " where replace(srif,'-','') =@pbusca"
            Dim labusq As String = "select snombre from proveedores" + algorn

            MyCommand.CommandText = labusq
            MyCommand.Parameters.Clear()
            ' @pbusca is always added, but only the idorif 2 query refers to it.
            MyCommand.Parameters.AddWithValue("@pbusca", bfind)
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim algo As String = ""
            If MyData.Rows.Count > 0 Then
                algo = MyData.Rows(0).Item("snombre").ToString
            End If

            CN_Close(CoN)
            Return algo
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Matches the exact supplier name and returns the sproid of the first returned row. It returns
    ''' 0 when there is no row, on any error, or when sproid is non-numeric.
    ''' </summary>
    Friend Function DevolverIdProveedorINT(ByVal bfind As String) As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0

        Try

            MyData = New DataTable


            MyCommand.Connection = CoN

            Dim algorn As String = " where snombre=@pnombre"

            Dim labusq As String = "select sproid from proveedores" + algorn

            MyCommand.CommandText = labusq
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@pnombre", bfind)
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim algo As Integer = 0
            If MyData.Rows.Count > 0 Then
                algo = Val(MyData.Rows(0).Item("sproid").ToString)
            End If

            CN_Close(CoN)
            Return algo
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Applies the item discount first and then the global discount to what remains, then takes the
    ''' commission percentage and rounds it with My_Formati to DecTot decimals. For example, base
    ''' 1000 with a 10% item discount leaves 900; a 5% global discount leaves 855; a 2% commission
    ''' gives 17.1. The two discounts compound, so 10% and 5% leave 855, not 850.
    ''' </summary>
    Friend Function CalcularComisionTodas(ByVal tbase As Double, ByVal tprdesxprod As Double, ByVal dctogloal As Double, ByVal tprcom As Double) As Double
        Dim folda1 As Double = tbase * tprdesxprod / 100
        Dim folda2 As Double = tbase - folda1
        folda1 = folda2 * dctogloal / 100
        Dim fokdo As Double = folda2 - folda1

        Return CDbl(My_Formati((fokdo * tprcom / 100), DecTot, 0))
    End Function

End Module
