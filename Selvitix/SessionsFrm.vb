' Lets an operator start, resume, pause or end a work session on a station. PredefinirParametros
' fills the station and operator lists and can lock them for a pause (2) or end (3) action. It
' then runs the checks that set the tick or cross icons, the status label and the start button.
' CheckSession queries the sesions table twice: first for another operator holding the station
' active, then for this operator's own row, whose id it stores in lblidsesion. BtnStart_Click
' authenticates by fingerprint dialog or password, calls Seguridad, creates or updates the session
' row, updates the shared shift globals and closes the form.
Imports MySql.Data
Imports MySql.Data.Common
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Public Class SessionsFrm
    ''' <summary>
    ''' True when the operator authenticates through the fingerprint reader instead of the password
    ''' box; only CheckAcceso sets it.
    ''' </summary>
    Dim Nopt As Boolean = False
    ''' <summary>
    ''' Set by SuperalRotEncrp when the password box holds card-style text (10 or more characters
    ''' containing "///"); it makes Enter go through Gogety instead of clicking start directly.
    ''' </summary>
    Dim PrepararCard As Boolean = False
    ''' <summary>
    ''' Counts wrong passwords for this form instance; on the third, a log line is appended and the
    ''' form closes.
    ''' </summary>
    Dim Valore As Int16 = 0
    ''' <summary>
    ''' 2 means pause, 3 means end, and any other value acts as start or resume; any value above 0
    ''' also locks both combos.
    ''' </summary>
    Dim TipoAction As Byte = 0

    Private Sub SessionsFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label4.BackColor = MyColorDordaBex
    End Sub
    ''' <summary>
    ''' Call this before showing the form. The lists must be filled before the preset texts are
    ''' applied, and TipoAction must be stored before the checks run, because CheckSession reads it.
    ''' Empty names keep the automatic selection made by the list methods.
    ''' </summary>
    Friend Sub PredefinirParametros(noperador As String, nestation As String, TipoAction_x As Byte)
        ListarEstaciones()
        ListarOperadores()
        If nestation <> "" Then
            CmbEstation.Text = nestation
        End If
        If noperador <> "" Then
            CmbOperador.Text = noperador
        End If

        TipoAction = TipoAction_x
        If TipoAction > 0 Then
            CmbOperador.Enabled = False
            CmbEstation.Enabled = False
        End If

        CheckOperador()
        CheckStattion()
        CheckAcceso()
    End Sub
    ''' <summary>
    ''' Later tests override earlier ones: a biometric key turns fingerprint mode on, and
    ''' WhitoutSafe or NoBiometricHere turn it off. If none applies, Nopt keeps its previous value.
    ''' </summary>
    Sub CheckAcceso()
        If UsarBiometricFingerKey > 0 Then
            Nopt = True
        End If
        If WhitoutSafe = True Then
            Nopt = False
        End If
        If NoBiometricHere Then
            Nopt = False
        End If
        If Nopt = True Then
            TxtPaswword.Enabled = False
        Else
            TxtPaswword.Enabled = True
        End If
    End Sub
    Sub ListarEstaciones()
        ' A single station is chosen automatically; otherwise the local default station name is
        ' applied when one is configured.
        ListarEstacionesAll(CmbEstation)
        If CmbEstation.Items.Count = 1 Then
            CmbEstation.Text = CmbEstation.Items(0)
        Else
            If NombreEquipoDEfaultLocal <> "" Then
                CmbEstation.Text = NombreEquipoDEfaultLocal
            End If
        End If
    End Sub
    Sub ListarOperadores()
        Dim MyBSQLCnnxDordaBex As New MySqlConnectionStringBuilder
        MyBSQLCnnxDordaBex.Server = Ser_localHost
        MyBSQLCnnxDordaBex.Database = DBGlobal
        MyBSQLCnnxDordaBex.UserID = UserDordaBexRoot
        MyBSQLCnnxDordaBex.Password = PassDordaBexRoot
        ' Timeout is in seconds, so a missing server can stall the form for up to four minutes.
        MyBSQLCnnxDordaBex.ConnectionTimeout = 240
        Dim MyBSQLCnnZxDordaBex As String = MyBSQLCnnxDordaBex.ToString
        CmbOperador.Items.Clear()
        ' On any exception, no message is shown and the combo keeps whatever names were added
        ' before the failure.
        Try
            Using cn As New MySqlConnection(MyBSQLCnnZxDordaBex)
                cn.Open()
                Dim query As String = "select user from usuarios order by user asc"
                Dim cmd As New MySqlCommand(query, cn)
                Using dr As MySqlDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        CmbOperador.Items.Add(dr.GetString("user"))
                    End While
                    cn.Close()
                End Using
            End Using
            ' A single operator is selected automatically so the user only has to authenticate.
            If CmbOperador.Items.Count = 1 Then
                CmbOperador.Text = CmbOperador.Items(0)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmbEstation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbEstation.SelectedIndexChanged
        ' Reacts only to user changes; programmatic Text sets in PredefinirParametros run the
        ' checks themselves.
        If CmbEstation.Focused = False Then Exit Sub
        CheckStattion()
    End Sub
    Private Sub CmbOperador_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbOperador.SelectedIndexChanged
        If CmbOperador.Focused = False Then Exit Sub
        CheckOperador()
        If TxtPaswword.Enabled = True Then
            TxtPaswword.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The icon starts as a cross and turns to a tick for any non-empty name; the name itself is
    ''' not checked against the database here.
    ''' </summary>
    Sub CheckOperador()
        poperador.Image = My.Resources.cross
        If CmbOperador.Text = "" Then Exit Sub
        poperador.Image = My.Resources.accept
        CheckSession()
    End Sub
    ''' <summary>
    ''' The station must exist in the stations table with nidcaja above 0 before its tick is shown
    ''' and the session is evaluated.
    ''' </summary>
    Sub CheckStattion()
        pestion.Image = My.Resources.cross
        If CmbEstation.Text = "" Then Exit Sub
        Dim ValidarStation As Boolean = ValidarNameEstation(CmbEstation.Text)
        If ValidarStation = False Then Exit Sub
        pestion.Image = My.Resources.accept
        CheckSession()
    End Sub
    ''' <summary>
    ''' Resets to an optimistic default (status "No Determinada", button enabled, id 0), then
    ''' narrows it down. The early exits mean nothing changes until both combos have text.
    ''' </summary>
    Sub CheckSession()
        If CmbEstation.Text = "" Then Exit Sub
        If CmbOperador.Text = "" Then Exit Sub
        CheckAcceso()
        LblStatus.Text = "No Determinada"
        psession.Image = My.Resources.accept
        BtnStart.Enabled = True
        lblidsesion.Text = 0
        If CmbEstation.Text = "" Then Exit Sub
        If CmbOperador.Text = "" Then Exit Sub
        Dim SesionEstStatus As Boolean = ObtieneStatusSesionEstacionPrevius(CmbEstation.Text, CmbOperador.Text)
        ' Ending a session (action 3) skips the other-operator check, so the station's
        ' active-session block cannot prevent closing it.
        If TipoAction = 3 Then SesionEstStatus = False
        If SesionEstStatus = True Then
            LblStatus.Text = "Estación en Uso otro Operador"
            psession.Image = My.Resources.cross
            BtnStart.Enabled = False
            ' In password mode the box is disabled while blocked; in fingerprint mode it is
            ' already disabled by CheckAcceso.
            If Nopt Then
            Else
                TxtPaswword.Enabled = False
            End If
            CmbOperador.Focus()
            Exit Sub
        End If
        Dim SesionStatus As String = ObtieneStatusSesion(CmbEstation.Text, CmbOperador.Text)
        If SesionStatus <> "" Then
            ' The extra "|" guarantees a second element. For example, "17|2" gives id 17 and
            ' status 2, shown as "Sesión en Pausa" with the button "Reanudar" for a start action.
            Dim ArraySesion() As String = Split(SesionStatus & "|", "|")
            Dim Xsesion_id As Integer = Val(ArraySesion(0))
            Dim Xsesion_status As Byte = Val(ArraySesion(1))
            lblidsesion.Text = Xsesion_id
            Select Case Xsesion_status
                Case 1
                    LblStatus.Text = "Sesión Activa"
                Case 2
                    LblStatus.Text = "Sesión en Pausa"
                Case Else
                    LblStatus.Text = "Disponible"
            End Select
            ' Pause and end actions only relabel the button; the status text set just above stays.
            If TipoAction = 2 Then
                BtnStart.Image = My.Resources.control_pause_blue
                BtnStart.Text = "Pausar Sesión"
            ElseIf TipoAction = 3 Then
                BtnStart.Image = My.Resources.control_stop_blue
                BtnStart.Text = "Finalizar Sesión"
            Else
                BtnStart.Image = My.Resources.control_play_blue
                Select Case Xsesion_status
                    Case 1
                        LblStatus.Text = "Sesión Activa"
                        BtnStart.Text = "Continuar"

                    Case 2
                        LblStatus.Text = "Sesión en Pausa"
                        BtnStart.Text = "Reanudar"

                    Case Else
                        LblStatus.Text = "Disponible"
                        BtnStart.Text = "Iniciar"
                End Select
            End If

        End If
    End Sub

    Private Sub BtnStart_Click(sender As Object, e As EventArgs) Handles BtnStart.Click
        ' Re-running the check right before acting refreshes the session id and the blocked state
        ' from the database.
        CheckSession()
        If BtnStart.Enabled = False Then Exit Sub
        ' HrespA is a shared flag cleared here; the fingerprint dialog or Seguridad must set it,
        ' and it is read right after Seguridad.
        HrespA = False
        ' Code 22 is passed both to the fingerprint dialog tag and to Seguridad.
        Dim CheqCanNow As Int16 = 22
        If Nopt Then
            HuellaReader.Tag = CheqCanNow
            HuellaReader.LblAccion.Text = 0
            HuellaReader.LblAccion.Tag = "Inicio Operador"
            HuellaReader.ShowDialog()
        Else
            If TxtPaswword.Text = "" Then
                MsgBox("¡Falta la contraseña!", vbExclamation + vbOKOnly, "Datos incompletos")
                Exit Sub
            End If
            If IngresoSafeKeyPass(CmbOperador.Text, TxtPaswword.Text) = False Then
                MsgBox("¡Contraseña incorrecta!", vbCritical + vbOKOnly, "Datos invalidos")
                TxtPaswword.Text = ""
                TxtPaswword.Focus()
                Valore += 1
                ' Only the exact third failure triggers the log and close.
                If Valore = 3 Then
                    ' The log file name takes the date label from its fourth character on, with
                    ' slashes removed, so entries sharing that suffix go to one file under
                    ' Cuentas. Each entry has tab-separated date, time, users, machine and
                    ' message.
                    GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & Yosoy & vbTab & "** ¡Intento fallido de ingreso! **" & vbTab & UsuarioWin & vbTab & "")
                    Me.Close()
                End If
                Exit Sub
            End If
        End If
        Seguridad(CheqCanNow, "Inicio Operador " & CmbOperador.Text)
        If HrespA = False Then Exit Sub
        ' Session status written to the database: 1 active for start, 2 for pause, 0 for end.
        Dim TipoSesion As Byte = 1
        ' Timestamp combines the working date from Main's label, converted by FechaFormatedYMD,
        ' with the current clock time.
        Dim xFechaEnTiempo As String = FechaFormatedYMD(Main.LblFecaja.Text) & " " & Format(TimeOfDay, "HH:mm:ss")
        Dim RespSesn As Boolean = False
        Dim MsgAuth As String = ""
        Dim MsgIdSes As String = ""
        If TipoAction = 2 Then
            TipoSesion = 2
        ElseIf TipoAction = 3 Then
            TipoSesion = 0
        Else

        End If
        ' Id 0 means CheckSession found no row for this operator and station, so a new one is
        ' created; otherwise the existing row is updated by its id.
        If Val(lblidsesion.Text) = 0 Then
            RespSesn = CrearSesionOperadorEstacion(CmbOperador.Text, CmbEstation.Text, 0, 0, 0, TipoSesion, xFechaEnTiempo, "", 0)
        Else
            MsgAuth = "de nuevo"
            MsgIdSes = " (Sesión ID: " & lblidsesion.Text & ")"
            RespSesn = IniciarPausarFinalizarOperadorEstacion(TipoSesion, CInt(Val(lblidsesion.Text)), CmbOperador.Text, CmbEstation.Text, xFechaEnTiempo, 0)
        End If
        ' Pause and end clear the shift globals; start sets the operator from
        ' UsuarioEnMemoriaTemporal rather than the combo text. Each branch reloads setup values
        ' before the message, and the main title is refreshed afterwards.
        If RespSesn = True Then
            HrespA = True
            If TipoAction = 2 Then
                OperadorDiariodeTurno = ""
                EstacionDiarioTurno = ""
                Quien_esDiarioOper = ""
                CargarSetupValues()
                MsgBox("Sesión Pausada Satisfactoriamente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Sesión en Pausa" & MsgIdSes)
            ElseIf TipoAction = 3 Then
                OperadorDiariodeTurno = ""
                EstacionDiarioTurno = ""
                Quien_esDiarioOper = ""
                CargarSetupValues()
                MsgBox("Sesión Finalizada Satisfactoriamente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Sesión Terminada" & MsgIdSes)
            Else
                OperadorDiariodeTurno = UsuarioEnMemoriaTemporal
                EstacionDiarioTurno = CmbEstation.Text
                Quien_esDiarioOper = Quien_es
                CargarSetupValues()
                MsgBox("Hola, Bienvenido " & MsgAuth & " *** " & UCase(OperadorDiariodeTurno) & " ***", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Operador Activo" & MsgIdSes)
            End If

            SetMsgMainTitle()
        End If
        ' The form closes whether or not the database call succeeded; only failed authentication
        ' paths return earlier.
        Me.Close()

    End Sub
    ''' <summary>
    ''' Returns True when any row for the station name has nidcaja above 0; returns False when there
    ''' are no rows or on any exception.
    ''' </summary>
    Function ValidarNameEstation(Nestation As String) As Boolean
        Dim MyBSQLCnnxDordaBex As New MySqlConnectionStringBuilder
        MyBSQLCnnxDordaBex.Server = Ser_localHost
        MyBSQLCnnxDordaBex.Database = DBGlobal
        MyBSQLCnnxDordaBex.UserID = UserDordaBexRoot
        MyBSQLCnnxDordaBex.Password = PassDordaBexRoot
        MyBSQLCnnxDordaBex.ConnectionTimeout = 240
        Dim MyBSQLCnnZxDordaBex As String = MyBSQLCnnxDordaBex.ToString
        Try
            ValidarNameEstation = False
            Using cn As New MySqlConnection(MyBSQLCnnZxDordaBex)
                cn.Open()
                Dim query As String = "select nidcaja from stations where nequipo=@nequipo"
                Dim cmd As New MySqlCommand(query, cn)
                cmd.Parameters.AddWithValue("@nequipo", Nestation)
                Using dr As MySqlDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        If dr.GetByte("nidcaja") > 0 Then
                            ValidarNameEstation = True
                        End If
                    End While
                    cn.Close()
                End Using
            End Using

        Catch ex As Exception
            ValidarNameEstation = False
        End Try
    End Function
    ''' <summary>
    ''' Returns "sids|sstatus" from the last matching row read, or "" when there is no row or on any
    ''' exception; CheckSession treats "" as no own session.
    ''' </summary>
    Function ObtieneStatusSesion(Nestation As String, nOperador As String) As String
        Dim MyBSQLCnnxDordaBex As New MySqlConnectionStringBuilder
        MyBSQLCnnxDordaBex.Server = Ser_localHost
        MyBSQLCnnxDordaBex.Database = DBGlobal
        MyBSQLCnnxDordaBex.UserID = UserDordaBexRoot
        MyBSQLCnnxDordaBex.Password = PassDordaBexRoot
        MyBSQLCnnxDordaBex.ConnectionTimeout = 240
        Dim MyBSQLCnnZxDordaBex As String = MyBSQLCnnxDordaBex.ToString
        Try
            Dim Result As String = ""
            Using cn As New MySqlConnection(MyBSQLCnnZxDordaBex)
                cn.Open()
                Dim query As String = "select sids,sstatus from sesions where susuario=@susuario and sestacion=@sestacion"
                Dim cmd As New MySqlCommand(query, cn)
                cmd.Parameters.AddWithValue("@susuario", nOperador)
                cmd.Parameters.AddWithValue("@sestacion", Nestation)
                Using dr As MySqlDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Result = dr.GetInt32("sids") & "|" & dr.GetByte("sstatus")
                    End While
                    cn.Close()
                End Using
            End Using
            ObtieneStatusSesion = Result
        Catch ex As Exception
            ObtieneStatusSesion = ""
        End Try
    End Function
    ''' <summary>
    ''' True when a different operator has a session with sstatus 1 on this station; a database
    ''' error yields False, which does not block.
    ''' </summary>
    Function ObtieneStatusSesionEstacionPrevius(Nestation As String, nOperador As String) As Boolean
        Dim MyBSQLCnnxDordaBex As New MySqlConnectionStringBuilder
        MyBSQLCnnxDordaBex.Server = Ser_localHost
        MyBSQLCnnxDordaBex.Database = DBGlobal
        MyBSQLCnnxDordaBex.UserID = UserDordaBexRoot
        MyBSQLCnnxDordaBex.Password = PassDordaBexRoot
        MyBSQLCnnxDordaBex.ConnectionTimeout = 240
        Dim MyBSQLCnnZxDordaBex As String = MyBSQLCnnxDordaBex.ToString
        Try
            Dim Result As Boolean = False
            Using cn As New MySqlConnection(MyBSQLCnnZxDordaBex)
                cn.Open()
                Dim query As String = "select sids,sstatus from sesions where sestacion=@sestacion and susuario<>@susuario and sstatus=1"
                Dim cmd As New MySqlCommand(query, cn)
                cmd.Parameters.AddWithValue("@sestacion", Nestation)
                cmd.Parameters.AddWithValue("@susuario", nOperador)
                Using dr As MySqlDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Result = True
                    End While
                    cn.Close()
                End Using
            End Using
            ObtieneStatusSesionEstacionPrevius = Result
        Catch ex As Exception
            ObtieneStatusSesionEstacionPrevius = False
        End Try
    End Function

    Private Sub SessionsFrm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing on every close means this instance cannot be shown again; callers need a fresh
        ' form each time.
        Me.Dispose()
    End Sub

    Private Sub CmbEstation_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbEstation.KeyPress
        ' Enter moves from station to operator, giving keyboard-only flow with
        ' CmbOperador_KeyPress.
        If e.KeyChar = ChrW(Keys.Enter) Then
            CmbOperador.Focus()
        End If
    End Sub

    Private Sub CmbOperador_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbOperador.KeyPress
        ' Enter goes to the password when it is needed; otherwise it starts directly in
        ' fingerprint mode.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If TxtPaswword.Enabled = True Then
                TxtPaswword.Focus()
            Else
                If BtnStart.Enabled = True Then
                    BtnStart.PerformClick()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The padding guarantees that indexes 1 and 2 exist after splitting on "///". For example,
    ''' "X///abc///pwd" gives "pwd" as the password. When the third piece is empty, the box keeps
    ''' its current text.
    ''' </summary>
    Sub Gogety(nparam As String)
        Dim A() As String = Split(nparam & "//////", "///")
        Dim nCodigo As String = A(1)
        Dim nPassword As String = A(2)
        If nPassword <> "" Then
            TxtPaswword.Text = nPassword
        End If
        If BtnStart.Enabled = True Then
            BtnStart.PerformClick()
        End If
    End Sub

    Private Sub TxtPaswword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPaswword.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            If PrepararCard Then
                ' Card-style input is split by Gogety before starting; plain passwords click start
                ' directly.
                Gogety(TxtPaswword.Text)
            Else
                If BtnStart.Enabled = True Then
                    BtnStart.PerformClick()
                End If
            End If

        End If
        ' Escape closes the form without acting.
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Only flags the input; empty or short text (under 10 characters) clears the flag, and any
    ''' "///" sets it.
    ''' </summary>
    Sub SuperalRotEncrp(ByVal nwhat As String)
        If nwhat = "" Then
            PrepararCard = False
            Exit Sub
        End If
        If nwhat.Length < 10 Then
            PrepararCard = False
            Exit Sub
        End If
        Dim nbook As Int32 = InStr(nwhat, "///")
        If nbook > 0 Then
            PrepararCard = True
        Else
            PrepararCard = False
        End If
    End Sub
    Private Sub TxtPaswword_TextChanged(sender As Object, e As EventArgs) Handles TxtPaswword.TextChanged
        ' Re-evaluated on typing only, so text set while the box lacks focus does not change
        ' PrepararCard.
        If TxtPaswword.Focused = False Then Exit Sub
        SuperalRotEncrp(TxtPaswword.Text)
    End Sub

    Private Sub SessionsFrm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires after PredefinirParametros has filled the lists, so an empty station list
        ' here means none exist.
        If CmbEstation.Items.Count = 0 Then
            MsgBox("¡No existen estaciones creadas, por favor ingrese en configuración - (Operadores y Estaciones) y defina las mismas!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No hay estaciones definidas")
        End If
    End Sub
End Class
