' Shows one cash station's shift for a chosen station and operator: the database supplies the
' session row, and local files supply the reconciliation, transactions and history grids. Load
' fills currency captions, builds grid columns, lists stations and operators, then calls
' TraerDatosdeOperadoresyEquipos. That method resets the controls, reads the session row, and
' passes the station+operator string to AbrirInfONew, AbrirTransNew and AbrirHistoricOperador as a
' file-name part or filter key. The files live under RutaMain+EmpFolder+"Servicios\", each line
' opens with a marker character and holds "|"-separated fields, and every file routine uses file
' number 1, so their calls must not overlap.
Partial Public Class CajaInfp
    Inherits System.Windows.Forms.Form


    Private Sub CajaInfp_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The same three currency values go to four groups of labels and two menus, so each
        ' currency keeps the same caption in every place it appears.
        Label62.Text = Mone.ToString
        Label48.Text = Monex1.ToString
        Label37.Text = Monex2.ToString

        Label17.Text = Mone.ToString
        Label11.Text = Monex1.ToString
        Label10.Text = Monex2.ToString

        Label6.Text = Mone.ToString
        Label5.Text = Monex1.ToString
        Label4.Text = Monex2.ToString

        Label42.Text = Mone.ToString
        Label34.Text = Monex1.ToString
        Label44.Text = Monex2.ToString

        Mnu1.Text = "En Moneda " + Mone.ToString
        Mnu2.Text = "En Moneda " + Monex1.ToString
        Mnu3.Text = "En Moneda " + Monex2.ToString

        Mnu1i.Text = "En Moneda " + Mone.ToString
        Mnu2i.Text = "En Moneda " + Monex1.ToString
        Mnu3i.Text = "En Moneda " + Monex2.ToString

        ' An empty secondary currency hides its menu entries in both menus. The main currency
        ' entries are never hidden.
        If Monex1.ToString = "" Then
            Mnu2.Visible = False
        End If
        If Monex2.ToString = "" Then
            Mnu3.Visible = False
        End If

        If Monex1.ToString = "" Then
            Mnu2i.Visible = False
        End If
        If Monex2.ToString = "" Then
            Mnu3i.Visible = False
        End If

        lblSessonActive.Text = ""

        ' Grid columns must exist before TraerDatosdeOperadoresyEquipos adds rows. The two lists
        ' must be filled before that call, because it reads the combo texts, which are set only
        ' when a list has exactly one entry.
        MiLocalConfig()
        ListarEstaciones()
        ListarOperadores()

        Call TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)
        ' The form starts unlocked. TraerDatosdeOperadoresyEquipos, called just above, passes True
        ' only when a station is selected, so this False call comes after it and overrides it.
        Call BloquearTodo(False)
        Me.Location = New Point(3, 5)


        Call SumaCuadre()

        ' This code only enables the fiscal menu item. Nothing here disables it when Pfiscal is
        ' False.
        If Pfiscal = True Then
            EquipoFiscalToolStripMenuItem.Enabled = True
        End If

        Call Nomostrar(LimitarUsuarios(1000))

    End Sub



    Public Sub ListarEstaciones()

        ' The connection settings are built the same way in all three database routines. The
        ' 240-second timeout is for connecting, not for the query.
        Dim MyConUser As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder

        MyConUser.Server = Ser_localHost
        MyConUser.Database = DBGlobal
        MyConUser.UserID = UserDordaBexRoot
        MyConUser.Password = PassDordaBexRoot
        MyConUser.ConnectionTimeout = 240

        CmbEstation.Items.Clear()

        Try
            Using MyCon As New MySql.Data.MySqlClient.MySqlConnection(MyConUser.ToString)
                MyCon.Open()
                Dim MySqlCmd As String = "select nequipo from stations order by nequipo asc"
                Dim MyCmd As New MySql.Data.MySqlClient.MySqlCommand(MySqlCmd, MyCon)
                Using MyReader As MySql.Data.MySqlClient.MySqlDataReader = MyCmd.ExecuteReader
                    While MyReader.Read
                        CmbEstation.Items.Add(MyReader.GetString("nequipo"))
                    End While
                    MyCon.Close()
                End Using
            End Using
        Catch exSQLC As Exception
            MsgBox("No se pudo cargar la lista de estaciones." & vbCrLf & exSQLC.Message, MsgBoxStyle.Exclamation, "Operadores")
        End Try
        ' With exactly one station, it is selected automatically. With more than one, the combo
        ' stays blank and TraerDatosdeOperadoresyEquipos returns at once.
        If CmbEstation.Items.Count = 1 Then
            CmbEstation.Text = CmbEstation.Items.Item(0)
        End If
    End Sub
    Public Sub ListarOperadores()

        Dim MyConUser As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder

        MyConUser.Server = Ser_localHost
        MyConUser.Database = DBGlobal
        MyConUser.UserID = UserDordaBexRoot
        MyConUser.Password = PassDordaBexRoot
        MyConUser.ConnectionTimeout = 240

        CmbOperador.Items.Clear()

        Try
            Using MyCon As New MySql.Data.MySqlClient.MySqlConnection(MyConUser.ToString)
                MyCon.Open()
                Dim MySqlCmd As String = "select user from usuarios order by user asc"
                Dim MyCmd As New MySql.Data.MySqlClient.MySqlCommand(MySqlCmd, MyCon)
                Using MyReader As MySql.Data.MySqlClient.MySqlDataReader = MyCmd.ExecuteReader
                    While MyReader.Read
                        CmbOperador.Items.Add(MyReader.GetString("user"))
                    End While
                    MyCon.Close()
                End Using
            End Using
            ' With exactly one operator, it is preselected, just as a single station is.
            If CmbOperador.Items.Count = 1 Then
                CmbOperador.Text = CmbOperador.Items.Item(0)
            End If
        Catch exSQLC As Exception
            MsgBox("No se pudo cargar la lista de operadores." & vbCrLf & exSQLC.Message, MsgBoxStyle.Exclamation, "Operadores")

        End Try

    End Sub

    Private Sub MiLocalConfig()

        ' Columns get string names "0", "1" and so on, so code can find them by index or by that
        ' name.
        Dbcash.Columns.Clear()
        Dbcash.Columns.Add("0", "Cantidad de Billetes")
        Dbcash.Columns.Add("1", "Valor de Billetes")
        Dbcash.Columns.Add("2", "Total Valor")
        Dbcash.Columns.Item(0).Width = 200
        Dbcash.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcash.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcash.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        DbTrasancciones.Columns.Clear()
        DbTrasancciones.Columns.Add("0", "Descripción")
        DbTrasancciones.Columns.Add("1", "Moneda")
        DbTrasancciones.Columns.Add("2", "Entradas")
        DbTrasancciones.Columns.Add("3", "Salidas")
        DbTrasancciones.Columns.Item(0).Width = 360
        DbTrasancciones.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbTrasancciones.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' The "St." image column sits at index 4. GuardarInfONew skips it when writing, and
        ' AbrirInfONew puts the My.Resources._error image into it when reading.
        Dim DataGridViewImageColumn As New System.Windows.Forms.DataGridViewImageColumn

        DbCuadre.Columns.Clear()
        DbCuadre.Columns.Add("0", "Id")
        DbCuadre.Columns.Add("1", "Medio de Pago")
        DbCuadre.Columns.Add("2", "Moneda")
        DbCuadre.Columns.Add("3", "Monto Valor")
        DataGridViewImageColumn.Name = "4"
        DataGridViewImageColumn.HeaderText = "St."
        DbCuadre.Columns.Add(DataGridViewImageColumn)
        DbCuadre.Columns.Add("5", "Monto Verificado")
        DbCuadre.Columns.Add("6", "Resultado")

        DbCuadre.Columns.Item(4).Width = 40
        DbCuadre.Columns.Item(1).Width = 250

        DbCuadre.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbCuadre.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DbCuadre.Rows.Clear()

        DbHistoric.Columns.Clear()
        DbHistoric.Columns.Add("0", "Inicio")
        DbHistoric.Columns.Add("1", "Fin")
        DbHistoric.Columns.Add("2", "Estacion")
        DbHistoric.Columns.Add("3", "Operador")

        DbHistoric.Columns.Item(0).Width = 150
        DbHistoric.Columns.Item(1).Width = 150


        ' A second image column is created because a column object can belong to only one grid.
        Dim DataGridViewImageColumn0 As New System.Windows.Forms.DataGridViewImageColumn

        DataGridViewImageColumn0.Name = "4"
        DataGridViewImageColumn0.HeaderText = "St."


        DbHistoricCuadre.Columns.Clear()
        DbHistoricCuadre.Columns.Add("0", "Id")
        DbHistoricCuadre.Columns.Add("1", "Medio de Pago")
        DbHistoricCuadre.Columns.Add("2", "Moneda")
        DbHistoricCuadre.Columns.Add("3", "Monto Valor")
        DbHistoricCuadre.Columns.Add(DataGridViewImageColumn0)
        DbHistoricCuadre.Columns.Add("5", "Monto Verificado")
        DbHistoricCuadre.Columns.Add("6", "Resultado")
        DbHistoricCuadre.Columns.Item(1).Width = 250

        DbHistoricCuadre.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbHistoricCuadre.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DbHistoricCuadre.Rows.Clear()

    End Sub

    ''' <summary>
    ''' These are the defaults shown when no session row matches: id 0, status "99", empty times,
    ''' and the update tool off.
    ''' </summary>
    Public Sub LimpiarCTrls()
        lblSessonActive.Text = ""
        lblidsesion.Text = 0
        lblinicia.Text = ""
        lbltermina.Text = ""
        lblstatusoperador.Text = "99"
        tlupdate.Enabled = False

    End Sub
    Public Sub LimpiarFondosFijos()
        txtfondocaja1.Text = 0
        txtfondocaja2.Text = 0
        txtfondocaja3.Text = 0

    End Sub

    ''' <summary>
    ''' Returns True when at least one session row matches the station and operator. It returns
    ''' False without touching any control when either text is empty, and also returns False on any
    ''' exception.
    ''' </summary>
    Private Function TraerDatosdeOperadoresyEquipos(Nestation As String, ElOperador As String) As Boolean

        If Nestation = "" Or ElOperador = "" Then Return False
        Dim EstadoActivo As Boolean = False
        Dim MyConUser As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder

        MyConUser.Server = Ser_localHost
        MyConUser.Database = DBGlobal
        MyConUser.UserID = UserDordaBexRoot
        MyConUser.Password = PassDordaBexRoot
        MyConUser.ConnectionTimeout = 240

        ' Clearing first means the "no session" defaults stay visible when the query returns no
        ' rows.
        Call LimpiarCTrls()
        Call LimpiarFondosFijos()

        Try
            Using MyCon As New MySql.Data.MySqlClient.MySqlConnection(MyConUser.ToString)
                MyCon.Open()
                Dim MySqlCmd As String = "select * from sesions where sestacion=@sestacion and susuario=@susuario"
                Dim MyCmd As New MySql.Data.MySqlClient.MySqlCommand(MySqlCmd, MyCon)
                MyCmd.Parameters.AddWithValue("@sestacion", Nestation)
                MyCmd.Parameters.AddWithValue("@susuario", ElOperador)
                Using MyReader As MySql.Data.MySqlClient.MySqlDataReader = MyCmd.ExecuteReader
                    ' If more than one row matches, each row overwrites the controls, so the last
                    ' row read is the one shown.
                    While MyReader.Read
                        lblidsesion.Text = MyReader.GetInt32("sids")
                        lblstatusoperador.Text = MyReader.GetInt32("sstatus")
                        ' The three cash funds are formatted with DecTot decimals, the same helper
                        ' the grids use.
                        txtfondocaja1.Text = My_Formati(MyReader.GetDouble("sfondo1"), DecTot, 1)
                        txtfondocaja2.Text = My_Formati(MyReader.GetDouble("sfondo2"), DecTot, 1)
                        txtfondocaja3.Text = My_Formati(MyReader.GetDouble("sfondo3"), DecTot, 1)

                        Dim Finicia As DateTime = MyReader.GetDateTime("sinicio")
                        Dim finaliza As DateTime = MyReader.GetDateTime("sfin")

                        Dim ElsIniciaS As String = Finicia.ToString("dd/MM/yyyy HH:mm:ss")
                        Dim ElsFinalizaS As String = finaliza.ToString("dd/MM/yyyy HH:mm:ss")

                        lblinicia.Text = ElsIniciaS
                        lbltermina.Text = ElsFinalizaS

                        ' A start or end date equal to this placeholder counts as "not set" and is
                        ' shown blank. lblinicia is then also blank when it is used as a file-name
                        ' part below.
                        If Microsoft.VisualBasic.Left(lblinicia.Text, 10) = "01/01/1999" Then
                            lblinicia.Text = ""
                        End If

                        If Microsoft.VisualBasic.Left(lbltermina.Text, 10) = "01/01/1999" Then
                            lbltermina.Text = ""
                        End If

                        tlupdate.Enabled = True
                        EstadoActivo = True
                    End While
                    MyCon.Close()
                End Using
            End Using

            ' The station+operator text, such as "E1"+"op" giving "E1op", is the key used by all
            ' three file loaders.
            Dim ParametrosCombina As String = Nestation + ElOperador

            ' The displayed start time becomes part of the reconciliation file name, so its text
            ' must match the text that was used when the file was saved.
            Call AbrirInfONew(lblinicia.Text, ParametrosCombina)

            Call SumaCuadre()

            Call AbrirTransNew(Nestation + ElOperador)
            ' Val turns a blank or non-numeric status into 0. The no-session default is 99.
            Call StatusOperadoresLocal(Val(lblstatusoperador.Text))

            ' The history file is chosen by the cash date in Main, not by the session start.
            Call AbrirHistoricOperador(Main.LblFecaja.Text, ParametrosCombina)

            If CmbEstation.Text <> "" Then Call BloquearTodo(True)

            Return EstadoActivo


        Catch ex2 As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Returns True for an empty code, so callers treat a blank code as already used. Otherwise it
    ''' returns True if any row's column 0 equals the code. The loop checks every row and does not
    ''' stop at the first match.
    ''' </summary>
    Public Function ComprobarCodigoRepetido(ecod As String) As Boolean
        ComprobarCodigoRepetido = False
        If ecod = "" Then Return True
        For f As Integer = 0 To DbCuadre.Rows.Count - 1
            If DbCuadre.Item(0, f).Value = ecod Then
                ComprobarCodigoRepetido = True
            End If
        Next
    End Function

    Private Sub Tlexit_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The toolbar goes back to its idle state, then the session is reloaded from the database and
    ''' files. This throws away any grid edits that were not saved.
    ''' </summary>
    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click


        TlEditCuadre.Enabled = True
        tlrestar.Enabled = True
        tlaumentar.Enabled = True
        BtnAddMedio.Enabled = False
        TlRemoveUNo.Enabled = False
        TlRemoveAll.Enabled = False
        tlcheck.Enabled = False
        tlcancel.Enabled = False
        Panel7.Enabled = False

        lblwhat.Text = "Ninguna Acción"

        Call TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)

    End Sub

    Private Function OtrasVentanasAbiertas() As Boolean
        ' Two open forms, this one and one other, are allowed. A third makes the method warn the
        ' user and return True.
        Dim winsabiertas As Short = Val(My.Application.OpenForms.Count)

        If winsabiertas > 2 Then
            MsgBox("¡Debe cerrar todas las otras ventanas Abiertas antes de Ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Operadores")
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Appends one "Ã"-marked line to the operator's history file for the month of Main's cash
    ''' date. Append mode creates the file if it does not exist. AbrirHistoricOperador reads this
    ''' same file.
    ''' </summary>
    Public Function PreparaHistOperador(elusuario As String, Parametros As String) As Boolean

        Dim hoy As Date = Main.LblFecaja.Text

        Try
            Dim NumeroArchivo As Integer = 1
            ' The month has no zero padding. For example, month 3 of year Y with user U gives
            ' "wHisUser_3" + Y + U + ".htu".
            Dim NombreArchivo As String = RutaMain.ToString + EmpFolder + "Servicios\" + "wHisUser_" + hoy.Month.ToString + hoy.Year.ToString + elusuario + ".htu"
            FileOpen(NumeroArchivo, NombreArchivo, OpenMode.Append)
            PrintLine(NumeroArchivo, "Ã" & Parametros)
            FileClose(NumeroArchivo)
            Return True
        Catch ex1 As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills DbHistoric from the monthly history file. It returns False when the date text is not a
    ''' date or the file does not exist, and the grid stays empty in both cases.
    ''' </summary>
    Private Function AbrirHistoricOperador(nfecha1 As String, elusuario As String) As Boolean
        DbHistoric.Rows.Clear()
        Try

            Dim rangia As Date
            If IsDate(nfecha1) Then
                rangia = nfecha1
            Else
                Return False
            End If

            Dim NumeroArchivo As Integer = 1
            Dim NombreArchivo As String = RutaMain.ToString + EmpFolder + "Servicios\" + "wHisUser_" + rangia.Month.ToString + rangia.Year.ToString + elusuario + ".htu"
            If My.Computer.FileSystem.FileExists(NombreArchivo) = False Then
                Return False
            End If

            FileOpen(NumeroArchivo, NombreArchivo, OpenMode.Input)
            Dim sggf As Short = 0
            Do While Not EOF(NumeroArchivo)

                Dim Data1 As String = LineInput(NumeroArchivo)
                ' The first character is dropped whatever it is. Fields 0 to 3 go into the Inicio,
                ' Fin, Estacion and Operador columns.
                Dim msg1 As String() = Split(Mid(Data1, 2), "|")
                If UBound(msg1) > 0 Then
                    DbHistoric.Rows.Add(msg1(0), msg1(1), msg1(2), msg1(3))
                End If

            Loop
            FileClose(NumeroArchivo)
            Return True

        Catch ex11 As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads the day's shared transaction file and keeps only the lines that belong to this station
    ''' and operator. SumarTrans runs before the file is checked, so the totals are recalculated
    ''' even when the grid stays empty.
    ''' </summary>
    Friend Function AbrirTransNew(nCombinaUserStation As String) As Boolean

        DbTrasancciones.Rows.Clear()

        Dim rangia As Date = Main.LblFecaja.Text

        ' The day and month are padded to two digits. For example, day 5 and month 3 give
        ' "Altrxs_05-03-" + year + ".hab".
        Dim MyRuta As String = RutaMain.ToString + EmpFolder + "Servicios\" + "Altrxs_" + Format(rangia.Day, "00") + "-" + Format(rangia.Month, "00") + "-" + rangia.Year.ToString + ".hab"

        Call SumarTrans()

        If Not My.Computer.FileSystem.FileExists(MyRuta) Then
            Return False
        End If

        Try

            Dim NumeroArchivo As Integer = 1
            FileOpen(NumeroArchivo, MyRuta, OpenMode.Input)

            Do While Not EOF(NumeroArchivo)

                Dim Data1 As String = LineInput(NumeroArchivo)

                ' Only lines starting with "Ü" are transactions. A line also needs at least nine
                ' fields, because fields 0 to 6 are read.
                If Microsoft.VisualBasic.Left(Data1, 1) = "Ü" Then

                    Dim msg1 As String() = Split(Mid(Data1, 2), "|")
                    If UBound(msg1) > 7 Then
                        Dim MiImporta As Boolean = False

                        ' A line matches when field 3 alone equals the key, or when field 2
                        ' followed by field 3 equals it. For example, "E1" and "op" match the key
                        ' "E1op".
                        If msg1(3) = nCombinaUserStation Then
                            MiImporta = True
                        Else
                            Dim nCombinaUserStation0 As String = msg1(2) + msg1(3)
                            If nCombinaUserStation = nCombinaUserStation0 Then
                                MiImporta = True
                            End If
                        End If

                        If MiImporta Then

                            Dim ElDebe As String
                            Dim ElHabe As String

                            ' A "-" in field 0 puts the amount from field 6 in the Salidas column.
                            ' Any other value puts it in Entradas. CDbl throws on text that is not
                            ' numeric, and the catch then returns False, keeping the rows already
                            ' added.
                            If msg1(0) = "-" Then
                                ElDebe = My_Formati(CDbl(msg1(6)), DecTot, 1)
                                ElHabe = ""
                            Else
                                ElDebe = ""
                                ElHabe = My_Formati(CDbl(msg1(6)), DecTot, 1)
                            End If
                            DbTrasancciones.Rows.Add(
                                msg1(4),
                                msg1(5),
                                ElHabe,
                                ElDebe
                            )
                        End If

                    End If
                End If

            Loop
            FileClose(NumeroArchivo)

            ' The totals are recalculated again once all matching rows are loaded.
            Call SumarTrans()

            Return True

        Catch ex4 As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Overwrites the reconciliation file with one "Ã" line per DbCuadre row. Columns 0, 1, 2, 3, 5
    ''' and 6 are written, and the image column 4 is skipped.
    ''' </summary>
    Private Function GuardarInfONew(nfechaa As String, nCombinaUserStation As String) As Boolean

        ' Separators and the letters a, p and m are removed, so "dd/MM/yyyy HH:mm:ss" becomes
        ' "ddMMyyyyHHmmss". An empty start time leaves just the prefix plus the key as the file
        ' name.
        Dim fechaarchivo As String = nfechaa.Replace("/", "").Replace(":", "").Replace("-", "").Replace("a", "").Replace("p", "").Replace("m", "").Replace(" ", "").Replace(".", "")

        fechaarchivo = fechaarchivo.Trim

        Dim MyRuta As String = RutaMain.ToString + EmpFolder + "Servicios\" + "wNOpe_" + nCombinaUserStation.Trim + fechaarchivo.Trim + ".hab"

        Try

            Dim NumeroArchivo As Integer = 1
            FileOpen(NumeroArchivo, MyRuta, OpenMode.Output)

            For i As Integer = 0 To DbCuadre.Rows.Count - 1

                Dim sdato As String

                ' Each line ends with "|", so six fields split into seven parts. This matches the
                ' UBound checks in AbrirInfONew.
                sdato = DbCuadre.Item(0, i).Value & "|" & DbCuadre.Item(1, i).Value & "|" & DbCuadre.Item(2, i).Value & "|" & DbCuadre.Item(3, i).Value & "|" & DbCuadre.Item(5, i).Value & "|" & DbCuadre.Item(6, i).Value & "|"

                PrintLine(NumeroArchivo, "Ã" & sdato)

            Next
            FileClose(NumeroArchivo)
            Return True

        Catch ex4 As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds DbCuadre from the file that GuardarInfONew writes, using the same name rule. If the
    ''' file is missing, it returns False with the grid empty.
    ''' </summary>
    Friend Function AbrirInfONew(nfechaa As String, nCombinaUserStation As String) As Boolean
        DbCuadre.Rows.Clear()

        Dim fechaarchivo As String = nfechaa.Replace("/", "").Replace(":", "").Replace("-", "").Replace("a", "").Replace("p", "").Replace("m", "").Replace(" ", "").Replace(".", "")

        fechaarchivo = fechaarchivo.Trim

        Dim MyRuta As String = RutaMain.ToString + EmpFolder + "Servicios\" + "wNOpe_" + nCombinaUserStation.Trim + fechaarchivo.Trim + ".hab"

        If Not My.Computer.FileSystem.FileExists(MyRuta) Then
            Return False
        End If

        Try

            Dim NumeroArchivo As Integer = 1
            FileOpen(NumeroArchivo, MyRuta, OpenMode.Input)

            Do While Not EOF(NumeroArchivo)

                Dim Data1 As String = LineInput(NumeroArchivo)
                If Microsoft.VisualBasic.Left(Data1, 1) = "Ã" Then
                    Dim msg1 As String() = Split(Mid(Data1, 2), "|")
                    ' At least five fields are required. The Resultado value is taken from field 5
                    ' only when that field exists, and is blank otherwise. Every loaded row shows
                    ' the _error image in the "St." column.
                    If UBound(msg1) > 3 Then
                        DbCuadre.Rows.Add(msg1(0), msg1(1), msg1(2), msg1(3), My.Resources._error, msg1(4), If(UBound(msg1) > 4, msg1(5), ""))
                    End If

                End If

            Loop
            FileClose(NumeroArchivo)

            ' The reconciliation totals are recalculated after the grid is filled.
            Call SumaCuadre()

            Return True

        Catch ex4 As Exception
            FileClose(1)
            Return False
        End Try

    End Function

End Class
