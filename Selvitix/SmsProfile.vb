''' <summary>
''' Manages SMS sending through a chosen platform: it edits and stores each provider's settings
''' (signature, API URL, prefix filter, length limit and user/key pairs), builds a distribution list
''' of names, phones and debts, and sends a personalised message to every matching phone. Settings
''' travel as one delimited string that TlSaved_Click builds and RellnarDatos parses back, both
''' through the Nlongo object. TlSaved.Enabled doubles as the edit-mode flag: while it is on,
''' sending, re-entering edit mode and platform changes are ignored. Sending needs a platform, a
''' list, a message and a user whose key getClave has placed in lblnkeyUser; PreparateData then
''' substitutes placeholders per row and counts successful sends.
''' </summary>
Public Class SmsProfile

    Dim Esther As New Prod_listados
    Dim Nlongo As New SmsSMsg
    ''' <summary>
    ''' slrow and slrow1 hold the rows last selected in Db1 and DbUser by Selecc and SeleccTwo, and
    ''' are used later as the index for RemoveAt.
    ''' </summary>
    Dim slrow As Single = 0
    Dim slrow1 As Single = 0
    Private Sub SmsProfile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both combos are filled from the same provider list: cmbPlataforma chooses what to send
        ' with, and CmbSMSList chooses which provider's settings are edited.
        Esther.SMS_list_integred(cmbPlataforma)
        Esther.SMS_list_integred(CmbSMSList)

        ' Column order matters, because PreparateData reads the name from column 0, the phone from
        ' column 1 and the debt from column 2.
        Db1.Columns.Clear()
        Db1.Columns.Add(0, "Nombre")
        Db1.Columns.Add(1, "Teléfono 1")
        Db1.Columns.Add(2, "Deuda Pendiente")
        lblnkeyUser.Text = ""

        Db1.Columns(0).Width = 200
        Db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        EstruList()
        DbUser.Columns.Clear()
        DbUser.Columns.Add(0, "Usuario")
        DbUser.Columns.Add(1, "Key")
        DbUser.Columns(0).Width = 200
        ' The key column stays in the grid so getClave and TlSaved_Click can read it, but it is
        ' hidden from view.
        DbUser.Columns(1).Visible = False
        HistoicGet()
        ' Removing a user needs a fresh click or key press on DbUser, which SeleccTwo uses to
        ' enable this button again.
        BtnRemobeUser.Enabled = False
        lblnkeyUser.Text = ""
    End Sub
    ''' <summary>
    ''' Reloads the history grid for whatever platform cmbPlataforma shows at the moment; columns
    ''' are cleared first so the grid takes the layout that Nlongo.OpenHIstoric gives it.
    ''' </summary>
    Sub HistoicGet()
        DbHistoric.Columns.Clear()
        Dim Ss3 As String
        Ss3 = Nlongo.OpenHIstoric(cmbPlataforma.Text, DbHistoric)
    End Sub
    ''' <summary>
    ''' Called after every change to Db1; it refreshes the record count and enables delete-all only
    ''' when rows exist, and it always disables delete-one so a new selection is needed after the
    ''' list changes.
    ''' </summary>
    Public Sub EstruList()
        TlKillAll.Enabled = False
        TlKill1.Enabled = False
        lblRegistros.Text = 0
        If Db1.RowCount > 0 Then
            TlKillAll.Enabled = True
            lblRegistros.Text = Db1.RowCount
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles tlEdit.Click

        ' An enabled save button means edit mode is already active.
        If TlSaved.Enabled Then Exit Sub
        LoccKed(False)
        TlSaved.Enabled = True
        tlCancle.Enabled = True
        tlEdit.Enabled = False
    End Sub
    ''' <summary>
    ''' With truep True the setting boxes become read-only and the user grid, user group and
    ''' provider combo are disabled; with False it is the reverse, so the flag is inverted before it
    ''' is applied to the enabled states.
    ''' </summary>
    Public Sub LoccKed(truep As Boolean)
        txtFirma.ReadOnly = truep
        txtApiUrl.ReadOnly = truep
        txtPhoneCodes.ReadOnly = truep
        txtMaxLengt.ReadOnly = truep
        If truep Then
            truep = False
        Else
            truep = True
        End If
        DbUser.Enabled = truep
        GpUser.Enabled = truep
        CmbSMSList.Enabled = truep
    End Sub
    ''' <summary>
    ''' The length box goes back to 160 rather than empty, so TlSaved_Click's numeric check passes
    ''' by default.
    ''' </summary>
    Public Sub Limpiar()
        txtFirma.Text = ""
        txtApiUrl.Text = ""
        txtPhoneCodes.Text = ""
        txtMaxLengt.Text = "160"
        DbUser.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Fills a template only when the message box is empty, so switching list type never overwrites
    ''' text already typed; @@ and %% are the placeholders PreparateData replaces with the client
    ''' name and the outstanding debt.
    ''' </summary>
    Public Sub MensjaeModelo()
        If txtMensaje.Text <> "" Then Exit Sub

        Dim optr As String = LblOptions.Text
        Select Case optr
            Case "Todos los Clientes"
                txtMensaje.Text = "Estimado Cliente @@ es un grato placer saludarle y hacer de su conocimineto la promoción tal"

            Case "Todos los Clientes con Deuda"
                txtMensaje.Text = "Estimado Cliente @@ usted posee un documento pendiente por pago de %% a la fecha de hoy."

            Case "Contacto Específico"
                txtMensaje.Text = "Hola @@ Saludos cordiales"
        End Select
    End Sub
    Private Sub TodosLosClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodosLosClientesToolStripMenuItem.Click
        LblOptions.Text = "Todos los Clientes"
        MsgBox("Si desea personalizar el mensaje escriba @@ para nombre de cliente", MsgBoxStyle.Information, "Personalización de mensajes")
        ' Passing 0 loads every client; passing 1 limits the query to unpaid debts.
        ListCUstomerStyle(0)
        EstruList()
        MensjaeModelo()

    End Sub

    Private Sub TodosLosClientesConDeudaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodosLosClientesConDeudaToolStripMenuItem.Click
        LblOptions.Text = "Todos los Clientes con Deuda"
        MsgBox("Si desea personalizar el mensaje escriba @@ para nombre de cliente y %% para total deuda", MsgBoxStyle.Information, "Personalización de mensajes")
        ListCUstomerStyle(1)
        EstruList()
        MensjaeModelo()
    End Sub

    Private Sub ContactoEspecíficoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContactoEspecíficoToolStripMenuItem.Click
        LblOptions.Text = "Contacto Específico"
        listaClientes.chkopcion.Text = "Agregar Resultados a SMS"
        ' The checkbox caption is set first so the client list offers to add its results here, and
        ' the form is shown modally only when it is not already open.
        If FormIsOpenYet("listaClientes") = False Then listaClientes.ShowDialog()

        MsgBox("Si desea personalizar el mensaje escriba @@ para nombre de cliente", MsgBoxStyle.Information, "Personalización de mensajes")
        MensjaeModelo()
    End Sub
    ''' <summary>
    ''' Friend, so other forms in the project can append a contact; the debt column is left empty,
    ''' which PreparateData turns into 0 for %%.
    ''' </summary>
    Friend Sub AddClienteparaSMS(NombreCliente As String, ntelefono As String)
        Db1.Rows.Add(NombreCliente, ntelefono)
        EstruList()
    End Sub

    ''' <summary>
    ''' Parses a provider's stored settings: the part before "¥¥" is the head, whose fields 2 to 5
    ''' are signature, API URL, prefix filter and max length, and the part after it is a
    ''' "|"-separated list of user "Çü" key pairs.
    ''' </summary>
    Sub RellnarDatos(ndatosn As String)
        Dim Sdata As String = Nlongo.OpenConfDatos(ndatosn)
        ' When nothing is stored, the current fields stay untouched.
        If Sdata = "" Then Exit Sub


        Try
            Dim Ms1() As String = Split(Sdata, "¥¥")
            If Ms1.Length = 0 Then Exit Sub
            ' Fields are cleared only once data exists, so any exception below leaves them cleared
            ' or partly filled, and the empty Catch hides it.
            Limpiar()

            Dim Head As String = Ms1(0)
            Dim nUserData As String = Ms1(1)

            Dim Mh() As String = Split(Ms1(0), "|")
            txtFirma.Text = Mh(2)
            txtApiUrl.Text = Mh(3)
            txtPhoneCodes.Text = Mh(4)
            txtMaxLengt.Text = Mh(5)

            ' The saved list ends with "|", so the last element is empty; splitting it gives one
            ' item and reading Mu2(1) throws, which the Catch absorbs after all real users have
            ' been added.
            Dim Mu() As String = Split(Ms1(1), "|")
            If Mu.Length > 0 Then
                For ipl = 0 To Mu.Length - 1
                    Dim Mu2() As String = Split(Mu(ipl), "Çü")
                    If Mu2.Length > 0 Then

                        DbUser.Rows.Add(Mu2(0), Mu2(1))
                    End If

                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Cancelling discards edits by clearing the fields and reloading what is stored for the
    ''' current platform.
    ''' </summary>
    Private Sub tlCancle_Click(sender As Object, e As EventArgs) Handles tlCancle.Click
        LoccKed(True)
        TlSaved.Enabled = False
        tlCancle.Enabled = False
        tlEdit.Enabled = True
        lblnkeyUser.Text = ""
        Limpiar()
        ReiniciarDatosNuevos()
    End Sub

    Private Sub TlSaved_Click(sender As Object, e As EventArgs) Handles TlSaved.Click
        ' The checks run in order, and each one stops the save with its own message.
        If CmbSMSList.Text = "" Or CmbSMSList.Text = "No Determinado" Then
            MsgBox("¡Debe seleccionar el operador o prestador del servicio de SMS!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If DbUser.Rows.Count = 0 Then
            MsgBox("¡No puede almacenar los cambios hasta definir uno o mas usuarios!", MsgBoxStyle.Exclamation, "Datos incompletos")

            Exit Sub
        End If

        If txtApiUrl.Text = "" Then
            MsgBox("¡Debe determinar la dirección URL del API para el envío de SMS!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If Not IsNumeric(txtMaxLengt.Text) Then
            MsgBox("¡Debe definir el maximo de caracteres permitidos en un SMS que por lo general es de 160!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If

        ' The first two head fields are written as "Empty" and the last one is empty, so
        ' RellnarDatos finds the signature at index 2. Example: signature "Firma", API "api",
        ' prefixes "0414;0424", length 160 and one user "ana" with key "k1" give
        ' "Empty|Empty|Firma|api|0414;0424|160|¥¥anaÇük1|".
        Dim sms_Message_head As String
        sms_Message_head = "Empty|Empty|" & txtFirma.Text & "|" & txtApiUrl.Text & "|" & txtPhoneCodes.Text & "|" & txtMaxLengt.Text & "|" & ""
        Dim DataUser As String = ""
        Dim ipl As Integer = 0
        For ipl = 0 To DbUser.RowCount - 1
            DataUser = DataUser & DbUser.Item(0, ipl).Value & "Çü" & DbUser.Item(1, ipl).Value & "|"
        Next
        ' The string is stored under the provider chosen in CmbSMSList.
        Dim StSaved As Boolean = Nlongo.Save_ConfDatos(CmbSMSList.Text, sms_Message_head & "¥¥" & DataUser)
        If StSaved = True Then
            MsgBox("¡Datos almacenados Satisfactoriamente!", MsgBoxStyle.Information, "Datos almacenados")
        Else
            MsgBox("¡Error al almacenar los Datos!", MsgBoxStyle.Exclamation, "Datos no almacenados")
            ' On failure, edit mode stays on so the user can retry without losing edits.
            Exit Sub
        End If
        tlEdit.Enabled = True
        LoccKed(True)
        TlSaved.Enabled = False
        tlCancle.Enabled = False
        lblnkeyUser.Text = ""
        ' The reload reads from cmbPlataforma, not CmbSMSList, so after saving another provider's
        ' settings the fields show the sending platform's data again.
        ReiniciarDatosNuevos()
    End Sub
    ''' <summary>
    ''' Brings the screen in line with the platform in cmbPlataforma: it loads that platform's
    ''' settings, mirrors it into CmbSMSList, copies the signature that PreparateData appends,
    ''' rebuilds the user combo and enables the combo only when users exist.
    ''' </summary>
    Public Sub ReiniciarDatosNuevos()
        RellnarDatos(cmbPlataforma.Text)
        CmbSMSList.Text = cmbPlataforma.Text
        txtFirmaFront.Text = txtFirma.Text
        LIstarUseruios()
        cmbUsuario.Enabled = False
        If DbUser.RowCount > 0 Then cmbUsuario.Enabled = True
    End Sub
    ''' <summary>
    ''' Walks every Db1 row and sends one SMS per phone number that passes the prefix filter, then
    ''' returns how many sends Nlongo.EnviarSMSDone reported as successful; rows with a failed send
    ''' are coloured light pink.
    ''' </summary>
    Private Function PreparateData(ByVal nfiltro As String) As Integer
        Dim filtros() As String = Split(nfiltro, " ")
        Pb1.Maximum = Db1.RowCount

        Dim inum As Integer = 0
        Dim icanSms As Integer = 0
        For inum = 0 To Db1.RowCount - 1
            Dim ncellular As String = ""
            Dim ntelefoni As String = Db1.Item(1, inum).Value
            If ntelefoni = "" = False Then
                ' Dots and dashes are removed and the cell is split on spaces, so one cell can
                ' hold several numbers. Example: "0414-123.4567 0212 555" gives "04141234567",
                ' "0212" and "555", each checked against the filter, and a row with two matching
                ' numbers counts twice.
                Dim NnumerosCel() As String = Split(ntelefoni.Replace(".", "").Replace("-", "").Trim, " ")
                If NnumerosCel.Length > 0 Then
                    For N = 0 To NnumerosCel.Length - 1
                        If AchechompareNfiltro(nfiltro, NnumerosCel(N)) = True Then

                            ncellular = NnumerosCel(N)
                            If ncellular = "" = False Then
                                Dim nDeudatot As Double = 0
                                ' A debt cell that is empty or not numeric becomes 0.
                                If IsNumeric(Db1.Item(2, inum).Value) Then nDeudatot = Db1.Item(2, inum).Value
                                ' A decimal comma from a comma-decimal culture becomes a period,
                                ' e.g. 12.5 rendered as "12,5" is sent as "12.5".
                                Dim Stotacuenta As String = CStr(nDeudatot).Replace(",", ".")
                                Dim Stest As String = txtMensaje.Text & txtFirmaFront.Text
                                ' The signature is appended before substitution; the name is
                                ' upper-cased with commas dropped, so "Pérez, Ana" becomes "PÉREZ
                                ' ANA".
                                Stest = Replace(Stest, "@@", CType(Db1.Item(0, inum).Value, String).ToUpper.Replace(",", ""), 1, -1)
                                Stest = Replace(Stest, "%%", Stotacuenta, 1, -1)
                                Dim Cestremd As Boolean = Nlongo.EnviarSMSDone(Stest, cmbPlataforma.Text, cmbUsuario.Text, txtApiUrl.Text, lblnkeyUser.Text, ncellular)
                                If Cestremd = True Then
                                    icanSms += 1
                                Else
                                    ColorearUnaLinea(Db1, inum, Color.LightPink)
                                End If
                                ' Repaints after each send so progress and pink rows show while
                                ' the loop runs.
                                Me.Refresh()
                            End If
                        End If
                    Next
                End If
            End If
            ' The bar trails one row behind during the loop and is set to its maximum once the
            ' loop ends.
            Pb1.Value = inum
        Next
        Pb1.Value = Pb1.Maximum
        Return icanSms
    End Function

    ''' <summary>
    ''' Returns True when the first four characters of the number equal any ";"-separated filter
    ''' entry. Example: filter "0414;0424" accepts "04241234567" and rejects "0212"; an empty filter
    ''' string matches no non-empty number, so nothing is sent.
    ''' </summary>
    Private Function AchechompareNfiltro(ndondehago As String, nnumeroclean As String) As Boolean
        Dim filtro() As String = Split(ndondehago, ";")
        Dim lsstatus As Boolean = False
        If filtro.Length > 0 Then
            For i = 0 To filtro.Length - 1
                Dim oprstr As String = Microsoft.VisualBasic.Left(nnumeroclean, 4)
                If oprstr = filtro(i) Then
                    lsstatus = True
                    Exit For
                End If
            Next
        End If
        Return lsstatus
    End Function

    Private Sub cmbPlataforma_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlataforma.SelectedIndexChanged
        ' Only selections the user makes take effect, since changes while the control lacks focus
        ' are ignored, and every change is ignored during edit mode.
        If cmbPlataforma.Focused = False Then Exit Sub
        If TlSaved.Enabled = True Then Exit Sub
        If cmbPlataforma.Text = "" Or cmbPlataforma.Text = "No Determinado" Then
            TlSEnd.Enabled = False
            txtMensaje.ReadOnly = True
        Else
            TlSEnd.Enabled = True
            txtMensaje.ReadOnly = False
            ReiniciarDatosNuevos()
            Ncalcular()
        End If
    End Sub
    ''' <summary>
    ''' Counts the message plus the appended signature against a fixed 160, independent of
    ''' txtMaxLengt; e.g. a 150-character message and a 12-character signature show "162/160".
    ''' </summary>
    Public Sub Ncalcular()
        Dim nota1 As Integer = Val(txtMensaje.Text.Length) + Val(txtFirmaFront.Text.Length)
        lblctamax.Text = CStr(nota1) & "/160"
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Checks run in order: list, message, selected user with key, not in edit mode, valid
    ''' platform, then confirmation.
    ''' </summary>
    Private Sub TlSEnd_Click(sender As Object, e As EventArgs) Handles TlSEnd.Click
        If Db1.Rows.Count = 0 Then
            MsgBox("¡Debe definir una lista de distribución de mensajes con al menos un registro teléfonico!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If txtMensaje.Text = "" Then
            MsgBox("¡No hay ningún mensaje definido para enviar!", MsgBoxStyle.Exclamation, "Datos imcompletos")
            Exit Sub
        End If
        If cmbUsuario.Text = "" Or lblnkeyUser.Text = "" Then
            MsgBox("¡Debe seleccionar un usuario para el envío de SMS!", MsgBoxStyle.Exclamation, "Datos imcompletos")
            Exit Sub

        End If

        ' These last two checks exit without showing a message.
        If TlSaved.Enabled Then Exit Sub

        If cmbPlataforma.Text = "" Or cmbPlataforma.Text = "No Determinado" Then
            Exit Sub
        End If
        Dim Asend As Object = MsgBox("¿Desea enviar los mensajes al listado seleccionado?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Preparando mensajes para enviar")
        If Asend = MsgBoxResult.No Then Exit Sub
        Dim N_ocurrencia As Integer = PreparateData(txtPhoneCodes.Text)
        Dim NTipoBox As MsgBoxStyle = MsgBoxStyle.Information
        ' History is written only when at least one message went out, as the text of
        ' Main.LblFecaja followed by "|"; when none went out, the result box uses the warning
        ' icon.
        If N_ocurrencia > 0 Then
            Dim nLinea As String = Main.LblFecaja.Text & "|"
            Nlongo.Save_Historic(cmbPlataforma.Text, nLinea)
        Else
            NTipoBox = MsgBoxStyle.Exclamation
        End If
        MsgBox("Enviados " & CStr(N_ocurrencia) & " Mensajes SMS según la lista de distribución", NTipoBox, "Resultado de Envio de SMS")
    End Sub

    ''' <summary>
    ''' Fills Db1 from the clientes table joined to its debt records, one row per name, phone and
    ''' group, with the outstanding amount summed over rows whose rounded debt exceeds the rounded
    ''' payment; callers here ignore the Boolean result.
    ''' </summary>
    Function ListCUstomerStyle(todos As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Nlabel As String = ""
        If todos = 1 Then
            ' The WHERE applies to the joined debt table, so clients with no unpaid debt of type 0
            ' and status 0 drop out entirely instead of showing zero.
            Nlabel = "WHERE round(d.ltotaldeuda,2) > round(d.ltotalpagado,2)  AND d.lidtipodeuda = 0 AND d.lstatus = 0"
        End If
        Dim sqlb As String = "SELECT c.cnombre,c.ctelefono,SUM(CASE WHEN round(d.ltotaldeuda,2) > round(d.ltotalpagado,2) THEN d.ltotaldeuda - d.ltotalpagado ELSE 0 END) AS totaldeuda,
    c.cigrupo FROM clientes AS c LEFT JOIN deudacustomerlist AS d ON c.cid = d.lidcliente " & Nlabel & " GROUP BY c.cnombre,c.ctelefono,c.cigrupo"

        Dim proces As Boolean = False
        Try
            MyCommand.CommandText = sqlb
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            ' An empty result leaves the previous Db1 rows in place.
            If MyData.Rows.Count > 0 Then
                Db1.Rows.Clear()
                Dim Christo As Boolean = False
                For i As Integer = 0 To MyData.Rows.Count - 1

                    Dim ntotalDeuda As Double = MyData.Rows(i)("totaldeuda").ToString
                    ' The debt is formatted with My_Formati and DecTot before it goes into column
                    ' 2, where PreparateData reads it back through IsNumeric.
                    Db1.Rows.Add(MyData.Rows(i)("cnombre").ToString, MyData.Rows(i)("ctelefono").ToString, My_Formati(ntotalDeuda, DecTot, 1))
                Next
            End If
            ' The connection is closed on both the success and the error path.
            CN_Close(CoN)
            Return proces
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡Error al consultar la lista de clientes!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error de consulta")
            Return False
        End Try
    End Function

    Private Sub txtMensaje_TextChanged(sender As Object, e As EventArgs) Handles txtMensaje.TextChanged
        ' Only the user's own typing updates the counter.
        If txtMensaje.Focused = False Then Exit Sub
        Ncalcular()

    End Sub
    ''' <summary>
    ''' Remembers the current row for TlKill1 and enables that button.
    ''' </summary>
    Sub Selecc()
        If Db1.Rows.Count = 0 Then Exit Sub
        slrow = Db1.CurrentRow.Index
        TlKill1.Enabled = True
    End Sub
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles Db1.KeyUp
        Selecc()
    End Sub
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        Selecc()
    End Sub
    Private Sub TlKill1_Click(sender As Object, e As EventArgs) Handles TlKill1.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        ' A single remaining row is cleared rather than removed by index.
        If Db1.Rows.Count = 1 Then
            Db1.Rows.Clear()
        Else
            Db1.Rows.RemoveAt(slrow)
        End If
        EstruList()
    End Sub

    Private Sub TlKillAll_Click(sender As Object, e As EventArgs) Handles TlKillAll.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        Db1.Rows.Clear()
        EstruList()
    End Sub

    ''' <summary>
    ''' Unchecking removes the signature from what PreparateData appends, and checking restores the
    ''' stored signature.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            txtFirmaFront.Text = txtFirma.Text
        Else
            txtFirmaFront.Clear()
        End If
        Ncalcular()
    End Sub

    Private Sub BtnAddUser_Click(sender As Object, e As EventArgs) Handles BtnAddUser.Click
        ' Values are added as entered, empty ones included, and they persist only when
        ' TlSaved_Click saves.
        DbUser.Rows.Add(txtUsuario.Text, txtApiPasword.Text)
        txtUsuario.Text = ""
        txtApiPasword.Text = ""
    End Sub
    Sub SeleccTwo()
        If DbUser.Rows.Count = 0 Then Exit Sub
        slrow1 = DbUser.CurrentRow.Index
        BtnRemobeUser.Enabled = True
    End Sub
    Private Sub DbUser_KeyUp(sender As Object, e As KeyEventArgs) Handles DbUser.KeyUp
        SeleccTwo()
    End Sub
    Private Sub DbUser_Click(sender As Object, e As EventArgs) Handles DbUser.Click
        SeleccTwo()
    End Sub

    Private Sub BtnRemobeUser_Click(sender As Object, e As EventArgs) Handles BtnRemobeUser.Click
        If DbUser.Rows.Count = 0 Then Exit Sub
        If DbUser.Rows.Count = 1 Then
            DbUser.Rows.Clear()
        Else
            DbUser.Rows.RemoveAt(slrow1)
        End If
        txtUsuario.Text = ""
        txtApiPasword.Text = ""
        BtnRemobeUser.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads the chosen provider's settings into the edit fields without changing the sending
    ''' platform.
    ''' </summary>
    Private Sub CmbSMSList_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles CmbSMSList.SelectedIndexChanged
        If CmbSMSList.Focused = False Then Exit Sub
        If CmbSMSList.Text = "" Or CmbSMSList.Text = "No Determinado" Then
            Exit Sub
        End If
        RellnarDatos(CmbSMSList.Text)
    End Sub
    ''' <summary>
    ''' Only names are listed, since the key stays in DbUser for getClave.
    ''' </summary>
    Public Sub LIstarUseruios()
        cmbUsuario.Items.Clear()
        Dim ipl As Integer = 0
        For ipl = 0 To DbUser.RowCount - 1
            cmbUsuario.Items.Add(DbUser.Item(0, ipl).Value)
        Next
    End Sub

    Private Sub cmbUsuario_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbUsuario.SelectedIndexChanged
        If cmbUsuario.Focused = False Then Exit Sub
        lblnkeyUser.Text = ""
        getClave()
    End Sub
    ''' <summary>
    ''' Scans every row without stopping, so with duplicate user names the last match's key ends up
    ''' in lblnkeyUser; when nothing matches, the label stays empty, which blocks sending.
    ''' </summary>
    Private Sub getClave()
        lblnkeyUser.Text = ""
        Dim ipl As Integer = 0
        For ipl = 0 To DbUser.RowCount - 1
            If DbUser.Item(0, ipl).Value = cmbUsuario.Text Then
                lblnkeyUser.Text = DbUser.Item(1, ipl).Value
            End If
        Next
    End Sub

End Class
