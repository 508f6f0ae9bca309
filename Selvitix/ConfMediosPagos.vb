' Maintains the payment and collection methods kept in the fmediospagos table: a grid lists them,
' a click loads one into the editor, and the toolbar switches between browsing, creating, editing
' and deleting. tlsave.Enabled serves as the "edit in progress" flag that most toolbar handlers
' check first. LblIdMedio.Text holds the id of the loaded record, and 0 marks a new one.
' tlsave_Click validates the form, then CrearEditarMedioPag builds an INSERT or an UPDATE. Every
' database method opens CoN through ConectaLe, reuses the MyData, MyCommand and MyAdapter objects,
' and calls CN_Close on both the success and the exception path.
Imports MySql.Data.MySqlClient

Public Class ConfMediosPagos
    Dim nf As New Prod_listados
    Dim Merc As New MchSePotocols
    ''' <summary>
    ''' Index of the grid row last picked in Selecc; it is used to read that row's id cell.
    ''' </summary>
    Dim slrow As Integer = 0
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        ' The form is disposed right after closing, so the next time it is shown it starts again
        ' from Load.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Enters create mode: it unlocks the editor, clears it, proposes the next free id and enables
    ''' only Save and Cancel.
    ''' </summary>
    Private Sub tlnew_Click(sender As Object, e As EventArgs) Handles tlnew.Click
        ' While Save is enabled an edit is already in progress, so a second New is ignored.
        If tlsave.Enabled = True Then Exit Sub
        gpmain.Enabled = True
        TxtIdCode.Enabled = True
        Db1.Enabled = False
        tlkill.Enabled = False
        tledit.Enabled = False
        tlnew.Enabled = False
        gpmain.Enabled = True
        gpParanetros.Enabled = True
        ' LimpiarTodo sets LblIdMedio to 0, which tlsave_Click reads as "insert a new row".
        LimpiarTodo()
        ' This must run after LimpiarTodo, because LimpiarTodo empties TxtIdCode.
        SugerirCodigo()
        tlcancel.Enabled = True
        tlsave.Enabled = True
        ' Enables the group boxes that match the category now shown in CmbCategoria.
        AsociarCosas()
        TxtIdCode.Focus()
    End Sub

    Sub SugerirCodigo()
        ' Proposes the highest stored id plus one. If the highest id is 7 the box shows 8; an
        ' empty table or a failed query gives 0, so 1 is shown.
        TxtIdCode.Text = (ObtenerLastIdCodeMp() + 1)
    End Sub

    ''' <summary>
    ''' Enters edit mode for the loaded record. TxtIdCode stays disabled, and LblIdMedio keeps its
    ''' nonzero id, so Save takes the UPDATE path.
    ''' </summary>
    Private Sub tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        If tlsave.Enabled = True Then Exit Sub

        ' A zero id means no record has been loaded from the grid, so there is nothing to edit.
        If Val(LblIdMedio.Text) = 0 Then Exit Sub
        TxtIdCode.Enabled = False
        Db1.Enabled = False
        tlkill.Enabled = False
        tledit.Enabled = False
        tlnew.Enabled = False
        gpmain.Enabled = True
        gpParanetros.Enabled = True
        tlcancel.Enabled = True
        tlsave.Enabled = True
        AsociarCosas()
        TxtIdCode.Focus()

    End Sub

    ''' <summary>
    ''' Deletes the loaded method once the user confirms and the method is not referenced in
    ''' ispagos. Edit and Delete are disabled before the prompt, so they stay off even after the
    ''' user answers No, until a grid row is selected again.
    ''' </summary>
    Private Sub tldevol1_Click(sender As Object, e As EventArgs) Handles tlkill.Click
        If Val(LblIdMedio.Text) = 0 Then Exit Sub
        If tlsave.Enabled = True Then Exit Sub
        tlkill.Enabled = False
        tledit.Enabled = False
        ' Holds the MsgBox result, which is a small integer such as vbYes or vbNo, so a Byte is
        ' enough.
        Dim msg As Byte
        msg = MsgBox("¿Desea eliminar el medio de pago: " & TxtNombre.Text & "?", vbQuestion + vbYesNo, "Eliminar medio de pago / cobro")
        If msg = vbNo Then Exit Sub

        ' A True result blocks the delete. The check also returns True when its query throws, so a
        ' failed check blocks the delete as well.
        If VerificarSihayIdGlobaldelPago(Val(LblIdMedio.Text)) Then
            MsgBox("¡No se pudo eliminar este medio de pago por estar vinculado a varios medios de pago históricos!", vbExclamation, "Error al eliminar el medio de pago")
            Exit Sub
        End If

        ' Deletes by the id held in LblIdMedio, not by the text box.
        If CrearVarios("delete from fmediospagos where mpidcode=" & Val(LblIdMedio.Text), 0) Then
            MsgBox("¡Eliminado satisfactoriamente!", vbInformation, "Resultado Satisfactorio")
            LimpiarTodo()
        Else
            MsgBox("¡No se pudo eliminar el medio de pago seleccionado!", vbExclamation, "Error al eliminar el medio de pago")
        End If
        ' The grid is reloaded whether or not the delete worked.
        ListarMediosdePagosLocal()

    End Sub

    ''' <summary>
    ''' Leaves the field values as they are, but locks every group box and returns to browse mode.
    ''' Edit and Delete stay off until a row is picked again.
    ''' </summary>
    Private Sub tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        Db1.Enabled = True
        tlkill.Enabled = False
        tledit.Enabled = False
        tlnew.Enabled = True
        tlcancel.Enabled = False
        tlsave.Enabled = False
        LockCtrls(False)
    End Sub
    ''' <summary>
    ''' Copies the flag to the Enabled state of all six editor group boxes. False locks the whole
    ''' editor.
    ''' </summary>
    Sub LockCtrls(falsep As Boolean)
        gpmain.Enabled = falsep
        gpParanetros.Enabled = falsep
        gpBancarios.Enabled = falsep
        gpPasarela.Enabled = falsep
        gpDocumentos.Enabled = falsep
        gpApps.Enabled = falsep
    End Sub

    ''' <summary>
    ''' Resets every editor control to its default and sets LblIdMedio to 0, which means "no stored
    ''' record loaded". CmbNacInter is reset to the Nacional text, while Load starts it on
    ''' Internacional.
    ''' </summary>
    Sub LimpiarTodo()
        LblIdMedio.Text = 0
        CmbCategoria.Text = nf.DevCategoriaMedioPagoSTR(20)
        CmbValorMetApps.Text = DevValorMetAppsSTR(False)
        CmbNacInter.Text = DevAmbitoNacInterSTR(False)
        CmbInferencia.Text = DevIngresoEgresoSTR(0)
        CmbMoneda.Text = Mone.ToString
        CmbRetsobre.Text = nf.DevTiporetenSTR(0)
        TxtPorcentRet.Text = "0"
        Nudecimales.Value = 2
        Nuposicion.Value = 0
        lblidbanco.Text = 0
        CmbPasarelas.Text = nf.DevMerchanProvidersSTR(0)
        CmbFuncionesPasarella.Text = DevSubCategoriaPasarellaMedioPagoSTR("", 0)
        ChkAfectaBanco.CheckState = CheckState.Unchecked
        TxtIdCode.Text = ""
        TxtNombre.Text = ""
        chkIgtf.CheckState = CheckState.Unchecked
        lblidbanco.Text = 0
        lblnombrebanco.Text = ""
        ChkOculto.CheckState = CheckState.Unchecked
        chKAutoPago.CheckState = CheckState.Unchecked

    End Sub

    ''' <summary>
    ''' Builds the grid columns, loads the list, then fills every combo with its allowed texts and
    ''' sets its default.
    ''' </summary>
    Private Sub ConfMediosPagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Db1.Columns.Clear()
        Db1.Columns.Add(0, "Id")
        Db1.Columns.Add(1, "Medio de Pago")
        Db1.Columns.Add(2, "Categoría")
        ' Columns.Add takes a name and a header, so the numbers become column names only. Columns
        ' are shown in the order they are added: Id, Medio de Pago, Categoría, Moneda, Aplicación.
        ' ListarMediosdePagosLocal adds row values in that same order.
        Db1.Columns.Add(4, "Moneda")
        Db1.Columns.Add(3, "Aplicación")

        Db1.Columns.Item(0).Width = 50
        ListarMediosdePagosLocal()
        Nudecimales.Value = DecTot
        CmbCategoria.Items.Clear()
        ' Offers category codes 1 to 9 by their text from nf.DevCategoriaMedioPagoSTR. It skips
        ' code 5 and any code whose text is empty, so a stored record with code 5 can still be
        ' shown but not chosen again.
        Dim maxc As Byte = 1

        Do
            Dim Lim As String = nf.DevCategoriaMedioPagoSTR(maxc)
            If Lim <> "" AndAlso maxc <> 5 Then
                CmbCategoria.Items.Add(Lim)
            End If
            maxc += 1
        Loop While maxc <= 9
        ' Starts on the text for code 20, which is not one of the listed items.
        CmbCategoria.Text = nf.DevCategoriaMedioPagoSTR(20)

        CmbValorMetApps.Items.Clear()
        CmbValorMetApps.Items.Add(DevValorMetAppsSTR(False))
        CmbValorMetApps.Items.Add(DevValorMetAppsSTR(True))
        CmbValorMetApps.Text = DevValorMetAppsSTR(False)

        CmbNacInter.Items.Clear()
        CmbNacInter.Items.Add(DevAmbitoNacInterSTR(False))
        CmbNacInter.Items.Add(DevAmbitoNacInterSTR(True))
        ' New forms start on Internacional, although LimpiarTodo later resets to Nacional.
        CmbNacInter.Text = DevAmbitoNacInterSTR(True)

        CmbInferencia.Items.Clear()
        CmbInferencia.Items.Add(DevIngresoEgresoSTR(1))
        CmbInferencia.Items.Add(DevIngresoEgresoSTR(2))
        ' The list order is Cobro, Pago, then "Cobro y Pago", which matches codes 1, 2 and 0 in
        ' DevIngresoEgresoSTR.
        CmbInferencia.Items.Add(DevIngresoEgresoSTR(0))
        CmbInferencia.Text = DevIngresoEgresoSTR(0)

        CmbMoneda.Items.Clear()
        Dev_Moneda_ListAdd(CmbMoneda)
        CmbMoneda.Text = Mone.ToString

        CmbRetsobre.Items.Clear()
        CmbRetsobre.Items.Add(nf.DevTiporetenSTR(0))
        CmbRetsobre.Items.Add(nf.DevTiporetenSTR(1))
        CmbRetsobre.Items.Add(nf.DevTiporetenSTR(2))
        CmbRetsobre.Items.Add(nf.DevTiporetenSTR(3))
        CmbRetsobre.Text = nf.DevTiporetenSTR(0)

        ' Decimals are set to the value in DecTot a second time, after all the combos are filled.
        Nudecimales.Value = DecTot


        CmbPasarelas.Items.Clear()
        ' A blank first entry lets the gateway combo be emptied. The call with 0 only clears the
        ' gateway functions list.
        CmbPasarelas.Items.Add("")
        nf.MerchantServ_list_integred(CmbPasarelas)
        RellenarFuncionesdePasarela(0)


    End Sub

    ''' <summary>
    ''' Returns True when at least one ispagos row has sidvinccpay equal to the given id. An
    ''' exception also returns True. If the connection cannot be opened, the function returns its
    ''' default value, False.
    ''' </summary>
    Private Function VerificarSihayIdGlobaldelPago(nid As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select sidvinccpay from ispagos where sidvinccpay=" & nid

        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            Dim noexist As Boolean = False
            If MyData.Rows.Count > 0 Then
                ' Despite its name, noexist becomes True when a matching row is found.
                noexist = True
            End If

            CN_Close(CoN)

            Return noexist

        Catch ex As Exception
            CN_Close(CoN)
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Reloads the grid with every stored method, ordered by mpposicion.
    ''' </summary>
    Private Sub ListarMediosdePagosLocal()

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from fmediospagos order by mpposicion asc"

        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            ' The grid is cleared only after Fill succeeds, so a failed query leaves the previous
            ' rows on screen.
            Db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then

                For i = 0 To MyData.Rows.Count - 1
                    ' The id is held as a Byte here and in CrearEditarMedioPag, so stored ids are
                    ' expected to stay within 0 to 255.
                    Dim mpidcode As Byte
                    Dim mpnombre As String
                    Dim mptipo As Byte
                    Dim mpmoneda As Short
                    Dim mpemisorecibe As Byte

                    mpidcode = Val(MyData.Rows(i).Item("mpidcode").ToString)
                    mpnombre = MyData.Rows(i).Item("mpnombre").ToString
                    mptipo = MyData.Rows(i).Item("mptipo").ToString
                    mpmoneda = Val(MyData.Rows(i).Item("mpmoneda").ToString)
                    mpemisorecibe = Val(MyData.Rows(i).Item("mpemiteorecibe").ToString)

                    ' Codes are turned into display text: category through nf, currency through
                    ' DevMonedaSTR, and direction through DevIngresoEgresoSTR.
                    Db1.Rows.Add(mpidcode, mpnombre, nf.DevCategoriaMedioPagoSTR(mptipo), DevMonedaSTR(mpmoneda), DevIngresoEgresoSTR(mpemisorecibe))
                Next

            End If

            CN_Close(CoN)

            ' With no bank id the bank name label is also blanked, so a stale name is not left
            ' showing.
            If Val(lblidbanco.Text) = 0 Then
                lblnombrebanco.Text = ""
            End If

        Catch ex As Exception
            CN_Close(CoN)
        End Try

    End Sub
    ''' <summary>
    ''' Loads one record into the editor and returns True if it was found. Selecc calls it after
    ''' writing the id into LblIdMedio.
    ''' </summary>
    Private Function TraerMediodePagoLocal(nid As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from fmediospagos where mpidcode=" & nid & " order by mpposicion asc"

        MyAdapter.SelectCommand = MyCommand

        Try
            Dim res As Boolean = False
            MyAdapter.Fill(MyData)
            ' Clearing first means any field the row does not set keeps its default. If no row is
            ' found, LblIdMedio goes back to 0, so Edit and Delete will then exit early.
            LimpiarTodo()

            If MyData.Rows.Count > 0 Then

                Dim i = 0
                Dim mpidcode As Byte
                Dim mpnombre As String
                Dim mptipo As Byte
                Dim mppredefine As Byte

                mpidcode = Val(MyData.Rows(i).Item("mpidcode").ToString)
                mpnombre = MyData.Rows(i).Item("mpnombre").ToString
                mptipo = MyData.Rows(i).Item("mptipo").ToString
                mppredefine = Val(MyData.Rows(i).Item("mppredefine").ToString)
                LblIdMedio.Text = mpidcode
                TxtIdCode.Text = mpidcode
                TxtNombre.Text = mpnombre
                CmbCategoria.Text = nf.DevCategoriaMedioPagoSTR(mptipo)
                ' The column text is passed to a Boolean parameter, so Visual Basic converts it.
                ' "True"/"False" and numeric text such as "1" or "0" are accepted.
                CmbValorMetApps.Text = DevValorMetAppsSTR(MyData.Rows(i).Item("mpdigitalfisico").ToString)
                CmbNacInter.Text = DevAmbitoNacInterSTR(MyData.Rows(i).Item("mpnacinternac").ToString)
                CmbInferencia.Text = DevIngresoEgresoSTR(Val(MyData.Rows(i).Item("mpemiteorecibe").ToString))
                CmbMoneda.Text = DevMonedaSTR(Val(MyData.Rows(i).Item("mpmoneda").ToString))
                TxtPorcentRet.Text = CDbl(MyData.Rows(i).Item("mpretencionporcent").ToString)
                Nudecimales.Value = Val(MyData.Rows(i).Item("mpdecimales").ToString)
                Nuposicion.Value = Val(MyData.Rows(i).Item("mpposicion").ToString)
                CmbPasarelas.Text = nf.DevMerchanProvidersSTR(Val(MyData.Rows(i).Item("mpidpasarela").ToString))
                ' The gateway's function list is filled before its text is set, so the stored
                ' choice matches an entry in the list.
                RellenarFuncionesdePasarela(nf.DevMerchanProvidersINT(CmbPasarelas.Text))
                ' The stored mppredefine byte is turned back into text using the gateway name
                ' chosen on the line above.
                CmbFuncionesPasarella.Text = DevSubCategoriaPasarellaMedioPagoSTR(CmbPasarelas.Text, mppredefine)

                CmbRetsobre.Text = nf.DevTiporetenSTR(Val(MyData.Rows(i).Item("mpsobreretntipo").ToString))
                ChkAfectaBanco.Checked = MyData.Rows(i).Item("mpbancario").ToString
                lblidbanco.Text = Val(MyData.Rows(i).Item("mpidbanco").ToString)
                chkIgtf.Checked = MyData.Rows(i).Item("mpigtf").ToString
                ' ChkOculto is loaded from mpvisible and saved back to mpvisible in tlsave_Click.
                ChkOculto.Checked = MyData.Rows(i).Item("mpvisible").ToString
                chKAutoPago.Checked = MyData.Rows(i).Item("mautopago").ToString
                res = True
            End If

            ' The connection is closed before FindBankLocal, because that method opens CoN again
            ' by itself.
            CN_Close(CoN)

            If Val(lblidbanco.Text) > 0 Then
                FindBankLocal(Val(lblidbanco.Text))
            End If
            ' The image is refreshed last, because its file path is built from TxtIdCode, which is
            ' set above.
            RellenarImagen()
            Return res
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Shows the image for the current id, for example Servicios\ppayp3.png under RutaMain and
    ''' EmpFolder for id 3. If that file is missing it shows Others\xidefault.png under RutaLocal,
    ''' and if that is also missing it shows no image.
    ''' </summary>
    Sub RellenarImagen()
        Dim RutaImg As String
        Dim RutaImgp As String
        RutaImg = RutaMain.ToString & EmpFolder & "Servicios\" & "ppayp" & TxtIdCode.Text & ".png"
        RutaImgp = RutaLocal.ToString & "Others\" & "xidefault.png"

        Try
            pbpict.Image = Nothing
            If My.Computer.FileSystem.FileExists(RutaImg) = False Then
                RutaImg = RutaImgp
                If My.Computer.FileSystem.FileExists(RutaImg) = False Then Exit Sub
            End If

            ' The file is copied into a new Bitmap and the original is disposed, so GDI+ releases
            ' its lock on the file and pbpict_Click can overwrite it later.
            Using bmp As New Bitmap(RutaImg)
                pbpict.Image = New Bitmap(bmp)
            End Using
        Catch ex As Exception
            pbpict.Image = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when a row with this mpidcode already exists. A failed connection returns
    ''' False, and an exception ends the function with its default value, also False.
    ''' </summary>
    Private Function CheckIfExistMediodePagoLocal(nid As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select mpidcode from  fmediospagos where mpidcode=" & nid

        MyAdapter.SelectCommand = MyCommand

        Try
            Dim noexist As Boolean = False
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then
                noexist = True
            End If

            CN_Close(CoN)

            Return noexist

        Catch ex As Exception
            CN_Close(CoN)
        End Try

    End Function

    ''' <summary>
    ''' Builds one SQL statement by joining strings and runs it through CrearVarios. When
    ''' CrearEditar is True it builds an INSERT; otherwise it builds an UPDATE. Boolean arguments
    ''' join as True or False, which MySQL reads as its boolean literals.
    ''' </summary>
    Public Function CrearEditarMedioPag(CrearEditar As Boolean, mpidcode As Byte, mpnombre As String, mptipo As Byte, mpdigitalfisico As Boolean, mpnacinternac As Boolean, mpmoneda As Byte, mpigtf As Boolean, mpbancario As Boolean, mpidbanco As Integer, mpidpasarela As Integer, mpretencionporcent As Double, mpsobreretntipo As Byte, mpcodefiscal As String, mpdecimales As Byte, mpposicion As Byte, mppredefine As Byte, mpvisible As Boolean, mpemiteorecibe As Byte, mautopago As Boolean) As Boolean
        Dim vsql As String

        If CrearEditar Then

            ' Single quotes are removed from the name and the name is cut to 30 characters. For
            ' example, O'Brien's pay is stored as OBriens pay. The fiscal code is cut the same way
            ' to 5 characters.
            vsql = "INSERT INTO fmediospagos(mpidcode,mpnombre,mptipo,mpdigitalfisico,mpnacinternac,mpmoneda,mpigtf,mpbancario,mpidbanco,mpidpasarela,mpretencionporcent,mpsobreretntipo,
mpcodefiscal,mpdecimales,mpposicion,mppredefine,mpvisible,mpemiteorecibe,mautopago) VALUES(" & mpidcode & ",'" & Microsoft.VisualBasic.Left(Replace(mpnombre, "'", ""), 30) & "'," & mptipo & "," & mpdigitalfisico & "," & mpnacinternac & "," & mpmoneda & "," &
            mpigtf & "," & mpbancario & "," & mpidbanco & "," & mpidpasarela & "," & PrepararMontosDBLparaDB(mpretencionporcent) & "," & mpsobreretntipo & ",'" & Microsoft.VisualBasic.Left(Replace(mpcodefiscal, "'", ""), 5) & "'," & mpdecimales & "," & mpposicion & "," & mppredefine & "," & mpvisible & "," & mpemiteorecibe & "," & mautopago & ")"


        Else
            ' The UPDATE finds the row by the id in LblIdMedio, which is the id that was loaded,
            ' while it writes mpidcode from the argument, so an update can also change a method's
            ' id.
            vsql = "UPDATE fmediospagos set mpidcode=" & mpidcode & ",mpnombre='" & Microsoft.VisualBasic.Left(Replace(mpnombre, "'", ""), 30) & "',mptipo=" & mptipo & ",mpdigitalfisico=" & mpdigitalfisico & ",mpnacinternac=" &
                mpnacinternac & ",mpmoneda=" & mpmoneda & ",mpigtf=" & mpigtf & ",mpbancario=" & mpbancario & ",mpidbanco=" & mpidbanco & ",mpidpasarela=" & mpidpasarela & ",mpretencionporcent=" & PrepararMontosDBLparaDB(mpretencionporcent) & ",mpsobreretntipo=" & mpsobreretntipo & ",mpcodefiscal='" &
                Microsoft.VisualBasic.Left(Replace(mpcodefiscal, "'", ""), 5) & "',mpdecimales=" & mpdecimales & ",mpposicion=" & mpposicion & ",mppredefine=" & mppredefine & ",mpvisible=" & mpvisible & ",mpemiteorecibe=" & mpemiteorecibe & ",mautopago=" & mautopago & " where mpidcode=" & Val(LblIdMedio.Text)
        End If

        If CrearVarios(vsql, 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Checks the form in a fixed order and stops at the first problem with a message. It then
    ''' saves through CrearEditarMedioPag and returns the form to browse mode.
    ''' </summary>
    Private Sub tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        Dim newreg As Boolean = False

        If Val(TxtIdCode.Text) = 0 Then
            MsgBox("Debe definir un numero de ID valido para este medio de pago", vbExclamation, "Datos incompletos")
            Exit Sub
        End If

        ' A zero LblIdMedio means nothing was loaded, so this is an insert, and the typed id must
        ' not already exist in the table.
        If Val(LblIdMedio.Text) = 0 Then
            If Val(TxtIdCode.Text) = 0 Then
                MsgBox("Debe definir un numero de ID valido para este medio de pago", vbExclamation, "Datos incompletos")
                Exit Sub
            End If

            If CheckIfExistMediodePagoLocal(Val(TxtIdCode.Text)) Then
                MsgBox("El número de ID usado para este medio de pago ya Existe, no puede usarlo", vbExclamation, "Código de ID existente")
                Exit Sub
            End If

            newreg = True

        End If

        ' Blank or non-numeric fields fall back to the same defaults that LimpiarTodo uses before
        ' they are read for the save.
        If IsNumeric(TxtPorcentRet.Text) = False Then TxtPorcentRet.Text = "0"
        If IsNumeric(Nudecimales.Value) = False Then Nudecimales.Value = 2
        If IsNumeric(Nuposicion.Value) = False Then Nuposicion.Value = 0

        If lblidbanco.Text = "" Then lblidbanco.Text = 0
        If CmbPasarelas.Text = "" Then CmbPasarelas.Text = nf.DevMerchanProvidersSTR(0)

        If CmbRetsobre.Text = "" Then CmbRetsobre.Text = nf.DevTiporetenSTR(0)
        If TxtNombre.Text = "" Then
            MsgBox("¡Debe definir un Nombre para el pago!", vbExclamation, "Datos incompletos")
            Exit Sub
        Else
            ' Double hyphens in the name become single ones. Replace makes one pass, so A--B
            ' becomes A-B, but --- becomes --.
            TxtNombre.Text = Replace(TxtNombre.Text, "--", "-")

        End If

        ' A method marked as affecting a bank needs a linked bank id. Otherwise any bank link is
        ' removed before saving.
        If ChkAfectaBanco.CheckState = CheckState.Checked Then
            If Val(lblidbanco.Text) = 0 Then
                MsgBox("Debe definir un ID valido del Banco a vincular para este medio de pago", vbExclamation, "Datos incompletos")
                Exit Sub
            End If
        Else
            lblidbanco.Text = 0
            lblnombrebanco.Text = ""
        End If

        If CmbCategoria.Text = "" Then
            MsgBox("Debe definir una categoría valida", vbExclamation, "Datos incompletos")
            Exit Sub
        ElseIf CmbCategoria.Text = nf.DevMerchanProvidersSTR(20) Then
            MsgBox("Debe definir una categoría valida", vbExclamation, "Datos incompletos")
            Exit Sub
        ElseIf CmbCategoria.Text.Equals("No definido") = True Then
            MsgBox("Debe definir una categoría valida", vbExclamation, "Datos incompletos")
            Exit Sub
        Else
            ' Integrated gateway methods need both a chosen gateway and one of its functions.
            If CmbCategoria.Text = "Pasarela Integrada" Then
                If CmbPasarelas.Text = nf.DevMerchanProvidersSTR(0) Then
                    MsgBox("Debe definir los parametros para la pasarela de pago", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If
                If CmbFuncionesPasarella.Text = "" Then
                    MsgBox("Debe definir las funciones vinculadas a la pasarela de pago", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If
            End If

            ' Cryptocurrency methods must use at least 6 decimals.
            If CmbCategoria.Text = "Criptomonedas" Then
                If Val(Nudecimales.Value) < 6 Then
                    MsgBox("¡Las cryptomonedas manejan decimales entre 6 y 8 digitos!", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If
            End If

            If CmbCategoria.Text = "Documentos" Then
                ' The text is compared with 0 as a number, so both 0 and 0.0 are rejected.
                If TxtPorcentRet.Text = 0 Then
                    MsgBox("Debe definir los parametros de retención de documentos", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If
                If CmbRetsobre.Text = nf.DevTiporetenSTR(0) Then
                    MsgBox("Debe escoger sobre que se procesará el porcentaje de retención de documentos", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If

            End If
            ' Turns the category text back into its code, the same code AsociarCosas switches on.
            Dim bvvalue As Byte = nf.DevCategoriaMedioPagoBYTE(CmbCategoria.Text)

            ' Check states are passed as Booleans: Unchecked becomes False, and Checked or
            ' Indeterminate become True. The fiscal code is always saved empty from this form.
            If CrearEditarMedioPag(newreg, Val(TxtIdCode.Text), TxtNombre.Text, bvvalue, DevValorMetAppsBool(CmbValorMetApps.Text), DevAmbitoNacInterBool(CmbNacInter.Text), DevMonedaID(CmbMoneda.Text), chkIgtf.CheckState, ChkAfectaBanco.CheckState, Val(lblidbanco.Text), nf.DevMerchanProvidersINT(CmbPasarelas.Text), TxtPorcentRet.Text, nf.DevTiporetenByte(CmbRetsobre.Text), "", Nudecimales.Value, Nuposicion.Value, DevSubCategoriaPasarellaMedioPagoBYTE(CmbPasarelas.Text, CmbFuncionesPasarella.Text), ChkOculto.CheckState, DevIngresoEgresoByte(CmbInferencia.Text), chKAutoPago.CheckState) Then
                MsgBox("Medio de pago definido corretamente", vbInformation, "Proceso satisfactorio")
            Else
                MsgBox("No se pudo procesar los cambios en el Medio de pago definido", vbExclamation, "Proceso fallido")
                ' After a failed save the form stays in edit mode, so the user can correct the
                ' data and try again.
                Exit Sub
            End If

            ' The return to browse mode only happens inside this Else, after every check has
            ' passed and the save has succeeded.
            Db1.Enabled = True
            tlkill.Enabled = False
            tledit.Enabled = False
            tlcancel.Enabled = False
            tlsave.Enabled = False
            tlnew.Enabled = True
            LockCtrls(False)
            ListarMediosdePagosLocal()
        End If


    End Sub
    ''' <summary>
    ''' Returns the byte code of a gateway function text. If the gateway name gives code 0, the
    ''' result is 0 without asking Merc.
    ''' </summary>
    Friend Function DevSubCategoriaPasarellaMedioPagoBYTE(nplataforma As String, ndato As String) As Byte
        DevSubCategoriaPasarellaMedioPagoBYTE = 0
        Dim ncode As Byte = nf.DevMerchanProvidersINT(nplataforma)

        If ncode > 0 Then
            DevSubCategoriaPasarellaMedioPagoBYTE = Merc.DevMerchanServiciosPropiosByte(ncode, ndato)
        End If

    End Function

    ''' <summary>
    ''' The reverse of the method above. It gives "No definido" when the gateway name gives code 0.
    ''' </summary>
    Friend Function DevSubCategoriaPasarellaMedioPagoSTR(nplataforma As String, ndato As Byte) As String
        DevSubCategoriaPasarellaMedioPagoSTR = "No definido"

        Dim ncode As Byte = nf.DevMerchanProvidersINT(nplataforma)

        If ncode > 0 Then
            DevSubCategoriaPasarellaMedioPagoSTR = Merc.DevMerchanServiciosPropiosStr(ncode, ndato)
        End If
    End Function

    ''' <summary>
    ''' Only the exact text "Intermediario de Crédito a Terceros" gives True; any other text gives
    ''' False, which is "Pago Inmediato".
    ''' </summary>
    Function DevValorMetAppsBool(ndato As String) As Boolean
        If ndato = "Intermediario de Crédito a Terceros" Then
            Return True
        Else
            Return False
        End If
    End Function
    Function DevValorMetAppsSTR(ndato As Boolean) As String
        If ndato = True Then
            Return "Intermediario de Crédito a Terceros"
        Else
            Return "Pago Inmediato"
        End If
    End Function
    ''' <summary>
    ''' Only "Internacional" gives True; any other text counts as national.
    ''' </summary>
    Function DevAmbitoNacInterBool(ndato As String) As Boolean
        If ndato = "Internacional" Then
            Return True
        Else
            Return False
        End If
    End Function
    Function DevAmbitoNacInterSTR(ndato As Boolean) As String
        If ndato = True Then
            Return "Internacional"
        Else
            Return "Nacional"
        End If
    End Function
    ''' <summary>
    ''' "Cobro" gives 1 and "Pago" gives 2. "Cobro y Pago" or any other text gives 0.
    ''' </summary>
    Function DevIngresoEgresoByte(ndato As String) As Byte
        If ndato = "Cobro" Then
            Return 1
        ElseIf ndato = "Pago" Then
            Return 2
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' This is the inverse of DevIngresoEgresoByte. Any code other than 1 or 2 is shown as "Cobro y
    ''' Pago".
    ''' </summary>
    Function DevIngresoEgresoSTR(ndato As Byte) As String
        If ndato = 1 Then
            Return "Cobro"
        ElseIf ndato = 2 Then
            Return "Pago"
        Else
            Return "Cobro y Pago"
        End If
    End Function

    ''' <summary>
    ''' Maps a subcategory text to its position inside the category nfirst. Many first entries are
    ''' 0, so an unmatched text gives the same 0. For category 8, provider texts 1 to 7 from nf map
    ''' to 0 to 6, which is the provider code minus one.
    ''' </summary>
    Function DevSubCategoriaMedioPagoBYTE(nfirst As Byte, ndato As String) As Byte
        DevSubCategoriaMedioPagoBYTE = 0
        Select Case nfirst
            Case 0
                If ndato = "Credito" Then DevSubCategoriaMedioPagoBYTE = 0
            Case 1
                If ndato = "Efectivo" Then
                    DevSubCategoriaMedioPagoBYTE = 0
                ElseIf ndato = "Cheque" Then
                    DevSubCategoriaMedioPagoBYTE = 1
                End If
            Case 2
                If ndato = "T. Debito" Then DevSubCategoriaMedioPagoBYTE = 0
            Case 3
                If ndato = "T. Credito" Then DevSubCategoriaMedioPagoBYTE = 0
            Case 4
                If ndato = "Transferencia" Then
                    DevSubCategoriaMedioPagoBYTE = 0
                ElseIf ndato = "Deposito" Then
                    DevSubCategoriaMedioPagoBYTE = 1
                ElseIf ndato = "Pago Movil" Then
                    DevSubCategoriaMedioPagoBYTE = 2
                End If
            Case 5
                If ndato = "Saldo a Favor" Then DevSubCategoriaMedioPagoBYTE = 0
            Case 6
                If ndato = "Criptomoneda" Then DevSubCategoriaMedioPagoBYTE = 0
            Case 7
                If ndato = "Retenciones Impuestos" Then
                    DevSubCategoriaMedioPagoBYTE = 0
                ElseIf ndato = "Retenciones ISLR" Then
                    DevSubCategoriaMedioPagoBYTE = 1
                ElseIf ndato = "Retenciones Municipales" Then
                    DevSubCategoriaMedioPagoBYTE = 2
                End If

            Case 8
                If ndato = nf.DevMerchanProvidersSTR(1) Then
                    DevSubCategoriaMedioPagoBYTE = 0
                ElseIf ndato = nf.DevMerchanProvidersSTR(2) Then
                    DevSubCategoriaMedioPagoBYTE = 1
                ElseIf ndato = nf.DevMerchanProvidersSTR(3) Then
                    DevSubCategoriaMedioPagoBYTE = 2
                ElseIf ndato = nf.DevMerchanProvidersSTR(4) Then
                    DevSubCategoriaMedioPagoBYTE = 3
                ElseIf ndato = nf.DevMerchanProvidersSTR(5) Then
                    DevSubCategoriaMedioPagoBYTE = 4
                ElseIf ndato = nf.DevMerchanProvidersSTR(6) Then
                    DevSubCategoriaMedioPagoBYTE = 5
                ElseIf ndato = nf.DevMerchanProvidersSTR(7) Then
                    DevSubCategoriaMedioPagoBYTE = 6
                End If
            Case 9
                If ndato = "Apps" Then DevSubCategoriaMedioPagoBYTE = 0
            Case Else
                DevSubCategoriaMedioPagoBYTE = ""
        End Select
    End Function

    ''' <summary>
    ''' This is the inverse of the method above. A combination not listed gives an empty string.
    ''' </summary>
    Function DevSubCategoriaMedioPagoSTR(nfirst As Byte, ndato As Byte) As String
        DevSubCategoriaMedioPagoSTR = ""
        Select Case nfirst
            Case 0
                If ndato = 0 Then DevSubCategoriaMedioPagoSTR = "Credito"
            Case 1
                If ndato = 0 Then
                    DevSubCategoriaMedioPagoSTR = "Efectivo"
                ElseIf ndato = 1 Then
                    DevSubCategoriaMedioPagoSTR = "Cheque"
                End If
            Case 2
                If ndato = 0 Then DevSubCategoriaMedioPagoSTR = "T. Debito"
            Case 3
                If ndato = 0 Then DevSubCategoriaMedioPagoSTR = "T. Credito"
            Case 4
                If ndato = 0 Then
                    DevSubCategoriaMedioPagoSTR = "Transferencia"
                ElseIf ndato = 1 Then
                    DevSubCategoriaMedioPagoSTR = "Deposito"
                ElseIf ndato = 2 Then
                    DevSubCategoriaMedioPagoSTR = "Pago Movil"
                End If
            Case 5
                If ndato = 0 Then DevSubCategoriaMedioPagoSTR = "Saldo a Favor"
            Case 6
                If ndato = 0 Then DevSubCategoriaMedioPagoSTR = "Criptomoneda"
            Case 7
                If ndato = 0 Then
                    DevSubCategoriaMedioPagoSTR = "Retenciones Impuestos"
                ElseIf ndato = 1 Then
                    DevSubCategoriaMedioPagoSTR = "Retenciones ISLR"
                ElseIf ndato = 2 Then
                    DevSubCategoriaMedioPagoSTR = "Retenciones Municipales"
                End If

            Case 8
                If ndato = 0 Then
                    DevSubCategoriaMedioPagoSTR = nf.DevMerchanProvidersSTR(1)
                ElseIf ndato = 1 Then
                    DevSubCategoriaMedioPagoSTR = nf.DevMerchanProvidersSTR(2)
                ElseIf ndato = 2 Then
                    DevSubCategoriaMedioPagoSTR = nf.DevMerchanProvidersSTR(3)
                ElseIf ndato = 3 Then
                    DevSubCategoriaMedioPagoSTR = nf.DevMerchanProvidersSTR(4)
                ElseIf ndato = 4 Then
                    DevSubCategoriaMedioPagoSTR = nf.DevMerchanProvidersSTR(5)
                ElseIf ndato = 5 Then
                    DevSubCategoriaMedioPagoSTR = nf.DevMerchanProvidersSTR(6)
                ElseIf ndato = 6 Then
                    DevSubCategoriaMedioPagoSTR = nf.DevMerchanProvidersSTR(7)
                End If
            Case 9
                If ndato = 0 Then DevSubCategoriaMedioPagoSTR = "Apps"
            Case Else
                DevSubCategoriaMedioPagoSTR = ""
        End Select
    End Function


    ''' <summary>
    ''' The id box accepts only digits, Backspace and Enter. Other keys are replaced by Chr(0) so
    ''' they are not typed, and Enter moves focus to the name.
    ''' </summary>
    Private Sub TxtIdCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtIdCode.KeyPress
        Dim tecla As Char
        tecla = e.KeyChar
        If tecla < "0"c OrElse tecla > "9"c Then
            If tecla <> Chr(Keys.Back) AndAlso tecla <> Chr(13) Then
                e.KeyChar = Chr(0)
            End If
        End If
        If e.KeyChar = Chr(13) Then
            TxtNombre.Focus()
        End If
    End Sub

    Private Sub TxtPorcentRet_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPorcentRet.KeyPress
        ' A dot or comma is first replaced by the character code that Cambiadecimales returns.
        ' Only digits, separators, Backspace and Enter are then kept, and Enter moves on to the
        ' retention base combo.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ChrW(Keys.Back), ChrW(13), "0"c To "9"c, ","c,
            "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select

        If e.KeyChar = Chr(13) Then CmbRetsobre.Focus()
    End Sub

    ''' <summary>
    ''' Reads the id from the first cell of the current row, enables Edit and Delete, and loads that
    ''' record. An empty grid is ignored.
    ''' </summary>
    Sub Selecc()
        If Db1.Rows.Count = 0 Then Exit Sub
        slrow = Db1.CurrentRow.Index
        LblIdMedio.Text = Db1.Item(0, slrow).Value
        tlkill.Enabled = True
        tledit.Enabled = True
        TraerMediodePagoLocal(Db1.Item(0, slrow).Value)
    End Sub


    ''' <summary>
    ''' Selecting on key-up as well as on click means moving through the grid with the arrow keys
    ''' also loads each row.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles Db1.KeyUp
        Selecc()
    End Sub


    Private Sub db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        Selecc()
    End Sub
    ''' <summary>
    ''' Returns the highest stored mpidcode. On an empty table MAX returns NULL, which becomes empty
    ''' text and so 0. A failed connection or query also returns 0.
    ''' </summary>
    Private Function ObtenerLastIdCodeMp() As Byte

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        Dim vsql As String

        vsql = "select max(mpidcode) as id from fmediospagos"

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = vsql

        MyAdapter.SelectCommand = MyCommand

        Try


            Dim id As Integer = 0
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then
                id = Val(MyData.Rows(0).Item(0).ToString)
            End If
            CN_Close(CoN)
            Return id
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function

    Private Sub CmbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCategoria.SelectedIndexChanged
        ' Only a change made by the user reacts here; changes made by LimpiarTodo or
        ' TraerMediodePagoLocal while the combo has no focus are ignored.
        If CmbCategoria.Focused = False Then Exit Sub
        AsociarCosas()
    End Sub

    ''' <summary>
    ''' Disables every optional group, then enables the ones for this category code. For example,
    ''' code 6 enables the bank group and the decimals box; codes with no case, such as 1 or 5,
    ''' leave all of them disabled.
    ''' </summary>
    Sub AsociarCosas()
        If CmbCategoria.Text = "" Then Exit Sub
        Dim catcod As Byte = nf.DevCategoriaMedioPagoBYTE(CmbCategoria.Text)
        gpBancarios.Enabled = False
        gpPasarela.Enabled = False
        gpApps.Enabled = False
        gpDocumentos.Enabled = False
        ' The decimals box is enabled only for category 6.
        Nudecimales.Enabled = False

        Select Case catcod
            Case 2
                gpBancarios.Enabled = True
            Case 3
                gpBancarios.Enabled = True
            Case 4
                gpBancarios.Enabled = True
            Case 6
                gpBancarios.Enabled = True
                Nudecimales.Enabled = True
            Case 7
                gpDocumentos.Enabled = True
            Case 8
                gpApps.Enabled = True
                gpBancarios.Enabled = True
            Case 9
                gpPasarela.Enabled = True
                gpBancarios.Enabled = True
                gpApps.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Clears the functions list and refills it only for a gateway code above 0.
    ''' </summary>
    Sub RellenarFuncionesdePasarela(nncodepasarela As Byte)
        CmbFuncionesPasarella.Items.Clear()
        If nncodepasarela > 0 Then Merc.Funciones_listadasCobroPagos(nncodepasarela, CmbFuncionesPasarella)

    End Sub

    ''' <summary>
    ''' Opens Bancos modally with lblAction set to 1. If lblidbanco holds a nonzero id after the
    ''' dialog closes, the bank name label is refreshed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Bancos.lblAction.Text = 1
        Bancos.ShowDialog()
        If Val(lblidbanco.Text) > 0 Then
            FindBankLocal(Val(lblidbanco.Text))
        End If

    End Sub
    ''' <summary>
    ''' Writes the bank name and account, in upper case and joined by " - ", into lblnombrebanco.
    ''' For example, Central and ahorro become CENTRAL - AHORRO. It returns True if the bank was
    ''' found, and an id of 0 returns at once with False.
    ''' </summary>
    Function FindBankLocal(bfind As Integer) As Boolean
        If bfind = 0 Then
            Exit Function
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN

        MyCommand.CommandText = "select * from banco where bid='" & bfind & "';"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim resp As Boolean = False
            lblnombrebanco.Text = ""
            If MyData.Rows.Count > 0 Then
                lblnombrebanco.Text = MyData.Rows(0)("bbanco").ToString.ToUpper & " - " & MyData.Rows(0)("bcuenta").ToString.ToUpper
                resp = True
            End If
            CN_Close(CoN)
            Return resp

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Does nothing when no gateway is chosen. Otherwise it passes the gateway code to
    ''' MerchantSettings before showing it, so the dialog opens on that gateway.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If CmbPasarelas.Text = "No Determinado" Or CmbPasarelas.Text = "" Then Exit Sub

        MerchantSettings.PrepararEspConf(nf.DevMerchanProvidersINT(CmbPasarelas.Text))
        MerchantSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lets the user pick an image, resizes it to 80 by 80 into the ppayp file for the current
    ''' TxtIdCode, then reloads it through RellenarImagen. For a new record this uses the suggested
    ''' id, even before the record is saved.
    ''' </summary>
    Private Sub pbpict_Click(sender As Object, e As EventArgs) Handles pbpict.Click
        With Me.opl1
            .Title = "Seleccionar Imagen"
            .Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"


            Try
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    pbpict.Image = Nothing
                    Dim imgsave As String = RutaMain.ToString & EmpFolder & "Servicios\" & "ppayp" & TxtIdCode.Text & ".png"
                    If CambiarImagePr(.FileName, 80, 80, RutaMain.ToString & EmpFolder & "Servicios\" & "ppayp" & TxtIdCode.Text & ".png") = False Then pbpict.Image = Nothing
                    RellenarImagen()

                End If
                Exit Sub

            Catch ex As Exception
                ' Any error during the pick or the resize is shown to the user as its exception
                ' message.
                MsgBox(ex.Message)
            End Try
        End With

    End Sub

    Private Sub CmbPasarelas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPasarelas.SelectedIndexChanged
        ' As with the category combo, only a change made by the user refills the functions list.
        If CmbPasarelas.Focused = False Then Exit Sub

        RellenarFuncionesdePasarela(nf.DevMerchanProvidersINT(CmbPasarelas.Text))
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        ' Reuses the Salir menu handler, so both ways of leaving close and dispose the form.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub TlSee_Click(sender As Object, e As EventArgs) Handles TlSee.Click
        If tlsave.Enabled = True Then Exit Sub

        ' Opens MediosPagosAdd with fixed settings. It differs from the TlSeePagos handler only in
        ' the ninth argument, 1 here, and the tenth, False here. Both handlers are blocked while
        ' an edit is in progress.
        MediosPagosAdd.PrepararlosPagos(0, 10, 0, 0, 0, 0, "", "", 1, False, False, 0, 0, 0, 0, "", 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, False)
        MediosPagosAdd.ShowDialog()
    End Sub

    Private Sub TlSeePagos_Click(sender As Object, e As EventArgs) Handles TlSeePagos.Click
        If tlsave.Enabled = True Then Exit Sub

        MediosPagosAdd.PrepararlosPagos(0, 10, 0, 0, 0, 0, "", "", 2, True, False, 0, 0, 0, 0, "", 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, False)
        MediosPagosAdd.ShowDialog()

    End Sub

    Private Sub CmbFuncionesPasarella_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbFuncionesPasarella.SelectedIndexChanged

    End Sub
End Class
