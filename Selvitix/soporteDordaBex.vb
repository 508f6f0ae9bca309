''' <summary>
''' Support form that first checks the company's licensing data and then offers a menu of coded
''' maintenance and diagnostic actions. Valida shows the check panel, and its button runs valgo. On
''' success, Cargar fills cmblist1 with entries whose first three characters are the action code.
''' Choosing an entry sends that code to FindSolutions, which fills the two explanation labels and
''' decides whether btntroble is enabled; clicking btntroble sends the same code to Solutionar,
''' which confirms with the user and performs the action. Several actions write a tab-separated line
''' to a monthly log file, and several close this form before opening another dialog or ending the
''' program.
''' </summary>
Public Class soporteDordaBex
    ''' <summary>
    ''' Counts failed licensing checks on this instance; btninter_Click raises it on each failure
    ''' and shows the support message only when it equals exactly 4.
    ''' </summary>
    Dim chupi As Short ' contador de intentos erroneos

    Private Sub soporteDordaBex_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is disposed on every close, so this same object cannot be shown again
        ' afterwards.
        Dispose()
    End Sub

    Private Sub soporteDordaBex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both labels are blanked so no explanation appears until an entry is chosen in cmblist1.
        lblerror.Text = ""
        lblsolución.Text = ""
    End Sub


    ''' <summary>
    ''' Shows Panel1 in the top-left corner and rebuilds the action list from scratch; Items.Clear
    ''' keeps repeated calls from duplicating entries. Every entry starts with a three-character
    ''' code followed by a dot, which btntroble_Click and cmblist1_SelectedIndexChanged cut off with
    ''' Strings.Left.
    ''' </summary>
    Friend Sub Cargar()
        Panel1.Enabled = True
        Panel1.Left = 0
        Panel1.Top = 0
        Panel1.Visible = True
        cmblist1.Items.Clear()
        ' The selector is the constant "0", which matches neither 2 nor 4, so the Case Else branch
        ' runs and the 10A and 10B entries are added on every call.
        Select Case "0"
            Case 2
            Case 4
            Case Else
                cmblist1.Items.Add("10A. Corregir Errores en la Fecha del Programa")
                cmblist1.Items.Add("10B. Modificar Numeros Correlativos")
        End Select
        cmblist1.Items.Add("10C. Resetear Claves de Acceso")
        cmblist1.Items.Add("10D. Base de Datos con Problemas al Actualizar")
        cmblist1.Items.Add("10E. Base de Datos (Ir a versión inmediata anterior)")

        cmblist1.Items.Add("E00. Error del Servicio de Datos MySql")
        cmblist1.Items.Add("E01. Error de conexión de Base de Datos MySql")
        cmblist1.Items.Add("E02. Error de Claves para configurar MySql")
        cmblist1.Items.Add("E03. Error de Acceso a Base de Datos MySql")
        cmblist1.Items.Add("E04. Error desconocido en servidor de Datos MySql")
        ' The 50B and 50C entries appear only when Quien_es begins with "20".
        If Strings.Left(Quien_es, 2) = "20" Then
            cmblist1.Items.Add("50B. Quitar/Eliminar Activación de este Equipo")
            cmblist1.Items.Add("50C. Crear un Control de Cobro")
        End If
        ' The 70A entry appears only when the Hbaldesglose flag is set.
        If Hbaldesglose Then
            cmblist1.Items.Add("70A. Eliminar Base de Datos de Tickets desglosado")
        End If
    End Sub

    ''' <summary>
    ''' Maps an action code to the explanatory texts in lblerror and lblsolución and to the state of
    ''' btntroble. The button is disabled first, so any code not handled here leaves it disabled.
    ''' The codes E00 to E04 are informational only and keep it disabled with the caption "Sin
    ''' Acciones".
    ''' </summary>
    Private Sub FindSolutions(ByVal ecod As String)
        btntroble.Enabled = False
        If ecod = "10A" Then
            lblerror.Text = "Error: Fecha de programa Adelantada: Ocurre cuando el día se inicia sin tomar en cuenta que el reloj de la Pc esta adelantado.. Tomando como fecha del día la Fecha Adelantada del PC"
            lblsolución.Text = "1. Asegurese que la fecha del Programa es Superior o Igual a La fecha de la Computadora.  2. El día debe estar Finalizado.  3. Para Corregir pulse el Botón -->"
            ' 10A becomes actionable only when the program date in Main.LblFecaja is on or after
            ' today's date; CDate raises an exception if that label does not hold a date.
            If CDate(Main.LblFecaja.Text) >= Today.Date Then
                btntroble.Enabled = True
                btntroble.Text = "Corregir Problema"
                btntroble.Focus()
            End If
        ElseIf ecod = "10B" Then
            lblerror.Text = "Soporte: Por seguridad estan bloqueados los numeros correlativos, para proteger la integridad del sistema"
            lblsolución.Text = "1. Asegurese de que no se esta utilizando el programa en ningun otro equipo.  2. Una vez cambiado los correlativos debe almacenar los cambios.  3. Salir del programa e iniciarlo de Nuevo"
            btntroble.Enabled = True
            btntroble.Text = "Solucionar Soporte"
            btntroble.Focus()
        ElseIf ecod = "10C" Then
            lblerror.Text = "Soporte: Reiniciar todas las contraseñas a '0000' y con el atributo 'Acceso Total'"
            lblsolución.Text = "Si ejecuta esta función todos los usuarios tendran 'Acceso Total' ..."
            btntroble.Enabled = True
            btntroble.Text = "Ejecutar Soporte"
            btntroble.Focus()
        ElseIf ecod = "10D" Then
            lblerror.Text = "Soporte: Base de Datos con problemas luego de realizar la actualización, sucede si hubieron conflictos al iniciar la actualización"
            lblsolución.Text = "1. Asegurese de tener una Copia de Seguridad 2. Ejecute la Reparación. Esto llevara la base de Datos a la Versión 127"
            btntroble.Enabled = True
            btntroble.Text = "Reparar Problema"
            btntroble.Focus()
        ElseIf ecod = "10E" Then
            lblerror.Text = "Soporte: Base de Datos (Ir a versión inmediata anterior) permite ir a la ultima versión de la Base de Datos"
            lblsolución.Text = "1. Asegurese de tener una Copia de Seguridad 2. Ejecute la Reparación. Esto llevara la base de Datos a la Versión anterior a la actual"
            btntroble.Enabled = True
            btntroble.Text = "Ejecutar Cambio"
            btntroble.Focus()
        ElseIf ecod = "50A" Then
            lblerror.Text = "Avanzado: Cambiar la activación existente en este equipo, util cuando desea cambiar los datos de la empresa"
            lblsolución.Text = "Advertencia: Si ejecuta esta función se reescribiran todas las activaciones de todas las empresas en este equipo"
            btntroble.Enabled = True
            btntroble.Text = "Ejecutar Avanzado"
            btntroble.Focus()
        ElseIf ecod = "50B" Then
            lblerror.Text = "Avanzado: Esta función permite eliminar todas las activaciones existentes en este equipo"
            lblsolución.Text = "Advertencia: Si ejecuta esta función se perderán todas las activaciones de todas las empresas en este equipo"
            btntroble.Enabled = True
            btntroble.Text = "Ejecutar Avanzado"
            btntroble.Focus()
        ElseIf ecod = "50C" Then
            lblerror.Text = "Avanzado: Crear un control de Cobro, función de Seguridad para bloquear el sistema a una fecha determinada sino se cumple cierta condición"
            lblsolución.Text = "Advertencia: Si no toma nota de la clave de desbloqueo, se perdera toda la información en este equipo."
            btntroble.Enabled = True
            btntroble.Text = "Ejecutar Avanzado"
            btntroble.Focus()
        ElseIf ecod = "E00" Then
            lblerror.Text = "Error:  Del Servicio de Datos MySql, No esta Instalado el Servidor MySql en el equipo determinado, o el servicio esta finalizado"
            lblsolución.Text = "Recomendaciones: Instale MySql, o asegurese de que el servicio este ejecutandose en el servidor especificado o direccione a otro Servidor valido"
            btntroble.Enabled = False
            btntroble.Text = "Sin Acciones"
        ElseIf ecod = "E01" Then
            lblerror.Text = "Error:  De conexión de Base de Datos MySql, No se puede conectar a ala Base de Datos especificada"
            lblsolución.Text = "Recomendaciones: Verifique que existala base de datos y que tenga acceso mediande los puertos TCP, verifique antivirus y firewalls"
            btntroble.Enabled = False
            btntroble.Text = "Sin Acciones"
        ElseIf ecod = "E02" Then
            lblerror.Text = "Error:  con Acceso al Servidor MySql Server con clave incorrecta"
            lblsolución.Text = "Recomendaciones: Reconfigurar MySql utilizando el asistente, para restaurar el Servicio y colocar la clave valida"
            btntroble.Enabled = False
            btntroble.Text = "Sin Acciones"
        ElseIf ecod = "E03" Then
            lblerror.Text = "Error:  De Acceso a Base de Datos MySql, la base de datos a conectarse no existe dentro del servidor especificado"
            lblsolución.Text = "Recomendaciones: Asegurese de que exista la base de Datos en el Servidor, reconfigure los Datos del Servidor a una base de Datos valida."
            btntroble.Enabled = False
            btntroble.Text = "Sin Acciones"
        ElseIf ecod = "E04" Then
            lblerror.Text = "Error:  Desconocido en servidor de Datos MySql "
            lblsolución.Text = "Recomendaciones: Realizar copia de seguridad, desinstalar MySql y volver a Instalar"
            btntroble.Enabled = False
            btntroble.Text = "Sin Acciones"
        ElseIf ecod = "70A" Then
            lblerror.Text = "Avanzado: Esta función elimina la base de datos del servidor de tickets desglosados"
            lblsolución.Text = "Advertencia: Si ejecuta esta función se perderán todos los tickets registrados"
            btntroble.Enabled = True
            btntroble.Text = "Ejecutar Avanzado"
            btntroble.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Carries out the action for a code after asking for confirmation; a No answer (MsgBox returns
    ''' 7, MsgBoxResult.No) leaves the branch without changes.
    ''' </summary>
    Private Function Solutionar(ByVal ecod As String) As Boolean

        If ecod = "10A" Then
            ' Main.UpdateHeres is called before Main.lblestado is read; if the day is still marked
            ' "Iniciado", the correction stops here.
            Main.UpdateHeres()
            If Main.lblestado.Text = "Iniciado" Then
                MsgBox("¡El día debe estar Finalizado!", MsgBoxStyle.Exclamation, "Solución de Problemas")
                Exit Function
            End If
            MsgBox("¡Esta función es solo para corregir errores derivados por la finalización incorrecta del día!", MsgBoxStyle.Critical, "Solucionar error de fecha")
            Dim chec As String
            chec = MsgBox("El Sistema quedará Iniciado con la fecha " & Today.Date & vbCrLf & "¿Confirme que desea corregir la fecha del programa?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Error en la fecha de programa")
            ' 6 is the value MsgBox returns for Yes; only then is Seguro called with code 4 and a
            ' description carrying today's date.
            If chec = 6 Then
                Seguro(4, "Reinicio de Fecha al " & Today.Date)
            End If
        ElseIf ecod = "10B" Then
            Dim chec As String
            chec = MsgBox("Este Cambio puede afectar la integridad del sistema" & vbCrLf & "Confirme, Si desea continuar", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Modificar Correlativos")
            If chec = 7 Then
                Exit Function
            End If
            ' Unlocks the sequence numbers in Setup and preselects its first main tab and fourth
            ' global tab. The log line is written and this form closed before Setup is shown
            ' modally, so the support form is gone while the user edits.
            Setup.dBloquercorre(True)
            Setup.TabMain.SelectTab(0)
            Setup.TabGlobal.SelectTab(3)
            ' The log path is RutaMain, EmpFolder and "Cuentas\Log", followed by the
            ' Main.LblFecaja text from its fourth character with slashes removed, plus ".log". For
            ' day/month/year text this drops the day and leaves month and year, so entries
            ' accumulate in one file per month. The fields are tab separated: program date, time,
            ' UserOnline, UsuarioDiario, YoSoy, action, UsuarioWin.
            GuardarXCosa_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UserOnline & vbTab & UsuarioDiario & vbTab & YoSoy & vbTab & "Modificar Correlativos(" & "" & ")" & vbTab & UsuarioWin & vbTab & "Modificar Correlativos")
            Close()
            Dispose()
            Setup.ShowDialog()
        ElseIf ecod = "10C" Then
            MsgBox("¡Se ha recibido una solicitud Maestra de Password!", MsgBoxStyle.Critical, "Maestro de Password")
            Dim chec As Short
            chec = MsgBox("¿Desea continuar con el proceso?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Master Password")
            If chec = 7 Then
                Exit Function
            End If
            ' The update rewrites password and permissions for every user whose permisos is not
            ' 'soporte'; those accounts keep their current values. On success the change is logged
            ' and ReinicioEmpresa runs before the form closes; if CrearVarios returns False,
            ' nothing is logged.
            If CrearVarios("UPDATE usuarios SET password ='%ãøS4', permisos = 'acceso total' where permisos <>'soporte';", 0) Then
                GuardarXCosa_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log",
                 Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UserOnline & vbTab & UsuarioDiario & vbTab & YoSoy & vbTab & "Cambio maestro de Password(Todos los Uusarios)" & vbTab & UsuarioWin & vbTab)
                MsgBox("¡Cambio realizado Satisfactoriamente!", MsgBoxStyle.Information, "Cambio Realizado en Cliente")
                ReinicioEmpresa()
                Close()
                Dispose()
            Else
                MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
            End If
        ElseIf ecod = "10D" Then
            ' Here the answer is compared with MsgBoxResult.No rather than the number 7; both mean
            ' the user declined.
            Dim cc = MsgBox("¿Esta seguro que desea Iniciar la Reparación (Atrasada) de la Base de Datos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Atrasar Versión Base de Datos")
            If cc = MsgBoxResult.No Then
                Exit Function
            End If
            ' Sets hdbmysqlversion to a fixed value on the fijos row where hdecov is 10. The log
            ' and success message follow only when CrearVarios returns True, and there is no
            ' message on failure.
            If CrearVarios("UPDATE fijos SET hdbmysqlversion ='169' where hdecov=10", 0) Then
                GuardarXCosa_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log",
                 Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UserOnline & vbTab & UsuarioDiario & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos (Ver 132)" & vbTab & UsuarioWin & vbTab)
                MsgBox("Reparación realizada Satisfactoriamente", MsgBoxStyle.Information, "Corregido")
            End If
        ElseIf ecod = "10E" Then
            ' Val turns the Short literal 213 into 213, so cvbm is 212. The same number appears in
            ' the confirmation, the update and the log line.
            Dim cvbm As Integer = Val(213S) - 1
            Dim cc = MsgBox("¿Esta seguro que desea regresar la base de Datos a la versión " & cvbm & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Atrasar Versión Base de Datos")
            If cc = MsgBoxResult.No Then
                Exit Function
            End If
            If CrearVarios("UPDATE fijos SET hdbmysqlversion ='" & cvbm & "' where hdecov=10", 0) Then
                GuardarXCosa_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log",
                 Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UserOnline & vbTab & UsuarioDiario & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos (Ver " & cvbm & ")" & vbTab & UsuarioWin & vbTab)
                MsgBox("Reparación realizada Satisfactoriamente", MsgBoxStyle.Information, "Corregido")
            End If
        ElseIf ecod = "50A" Then ' cambiar Activación

        ElseIf ecod = "50B" Then ' eliminar Activación
            ' Three gates must pass before activations are removed: the user's Yes, Working_Local
            ' returning True, and HrespA being set during the Seguro call.
            Dim yyhum As Short = MsgBox("¡Esta función elimina todas las activaciones de este equipo!" & vbCrLf & "¿Desea continuar con la Eliminación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Quitar Activación de Equipo")
            If yyhum = 7 Then Exit Function
            If Not Working_Local() Then
                MsgBox("¡Este programa debe Ejecutarse como Administrador!", MsgBoxStyle.Exclamation, "Permisos denegados")
                Exit Function
            End If
            ' HrespA is cleared first so that only a value set during Seguro(69, ...) lets the
            ' removal continue.
            HrespA = False
            Seguro(69, "Elimando Todas las activación Registradas en este equipo")
            If Not HrespA Then
                Exit Function
            End If
            Dim jak As InternosInst.VlocinfNK
            jak = New InternosInst.VlocinfNK
            Dim K As String
            ' Kim_ProfileAfter is called with "0" and two values of 1. After the message, the End
            ' statement stops the whole program at once, without the usual closing of forms.
            K = jak.Kim_ProfileAfter("0", Val("1"), Val("1"))
            MsgBox("Activación Eliminada de este equipo", MsgBoxStyle.Exclamation, "Proceso Satisfactorio")
            End

        ElseIf ecod = "50C" Then ' Control de Cobro

            Dim kk As Short = MsgBox("¿Crear un control de cobro?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Control de cobro")
            If kk = 7 Then Exit Function
            ' This form is closed and disposed before ccobro opens modally, and ccobro's date1
            ' field is prefilled with the program date from Main.LblFecaja.
            Close()
            Dispose()
            ccobro.date1.Text = Main.LblFecaja.Text
            ccobro.ShowDialog()
        ElseIf ecod = "70A" Then ' ticketlclomplet
            Dim kk As Short = MsgBox("¿Desea ejecutar la eliminación de la Base de Datos de tickets?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Aplicar acciones")
            If kk = 7 Then Exit Function
            ' HacerEliminarDBTickets reports success or failure itself; the form closes in either
            ' case.
            HacerEliminarDBTickets()
            Close()
            Dispose()
        End If

    End Function
    ''' <summary>
    ''' Creates a TicketCasMy and shows a message based on the Boolean from
    ''' EliminarDbaseTicketsServer; nothing else depends on the outcome.
    ''' </summary>
    Sub HacerEliminarDBTickets()
        Dim TicketCasMy1 As New TicketCasMy
        If TicketCasMy1.EliminarDbaseTicketsServer Then
            MsgBox("¡Base de Datos de Tickets eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Proceso realizado")

        Else
            MsgBox("¡No se pudo realizar la eliminación de la Base de Dstos de Tickets!", MsgBoxStyle.Exclamation, "Proceso fallido")
        End If
    End Sub

    ''' <summary>
    ''' Entry point for the licensing check: shows Panel2 at the top-left, displays RifEmpresa in
    ''' Label2 and copies it into txtcase, then focuses btninter. valgo reads RifEmpresa itself, not
    ''' txtcase, so editing the text box does not change the check.
    ''' </summary>
    Friend Sub Valida()
        Panel2.Enabled = True
        Panel2.Left = 0
        Panel2.Top = 0
        Panel2.Visible = True
        Label2.Text = RifEmpresa.ToString
        txtcase.Text = Label2.Text
        btninter.Focus()
    End Sub

    ''' <summary>
    ''' On success the check panel is hidden and Cargar fills the action list. On failure the
    ''' counter grows and the form closes, so each failed attempt ends this showing of the form.
    ''' </summary>
    Private Sub btninter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btninter.Click
        If valgo() Then
            Panel2.Enabled = False
            Panel2.Visible = False
            Cargar()
        Else
            chupi += 1
            If chupi = 4 Then
                MsgBox("¡Comuniquese con Sistemas DordaBex, para obtener soporte!", MsgBoxStyle.Information, "Datos incorrectos de Licenciamiento")

            End If
            Close()
            Dispose()
        End If
    End Sub

    Private Function valgo() As Boolean

        ' RifEmpresa is trimmed, stripped of dashes and uppercased before ValidarDatosACTs sees
        ' it, so a value written with or without dashes or in lower case gives the same input.
        If ValidarDatosACTs(Trim(Replace(RifEmpresa.ToString, "-", "")).ToUpper) Then Return True

        Return False
    End Function

    Private Sub btntroble_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntroble.Click
        ' The first three characters of the selected text are the action code; for example, "10C.
        ' Resetear Claves de Acceso" gives "10C". The button only acts after FindSolutions has
        ' enabled it for that code.
        Solutionar(Strings.Left(cmblist1.Text, 3))
    End Sub

    Private Sub cmblist1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblist1.SelectedIndexChanged
        ' Runs on every selection change, refreshing the labels and btntroble for the new code.
        FindSolutions(Strings.Left(cmblist1.Text, 3))
    End Sub
End Class
